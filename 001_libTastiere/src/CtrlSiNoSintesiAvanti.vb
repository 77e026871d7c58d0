' A four-button user control (yes, no, speech, forward) that can be worked by mouse, arrow keys,
' two-key scanning or one-key automatic scanning. Keys arrive through a keyboard hook object, and
' the index m_PulsanteControlloSelezionato marks which button in PulsantiTastiera is highlighted
' with the scan colours. A mouse release raises ClickSulPulsante with a fixed button number, while
' a keyboard confirmation raises PulsanteConfermato with the highlighted index. PulsantiTastiera
' is filled on ControlAdded, so ImpostaControllo and the navigation methods must run only after
' that. In one-key mode a timer moves the highlight, space pauses it on press, and on release
' space confirms and restarts it.
Imports System.Windows.Forms

Public Class CtrlSiNoSintesiAvanti

    Public Enum TipologiaInput
        Mouse = 0
        Tastiera = 1
        BiTasto = 2
        MonoTasto = 3
    End Enum
#Region "Gestione Tastiera"
    ''' <summary>
    ''' Its KeyDown and KeyUp events drive the keyboard modes below, and it is released in the
    ''' Disposed handler.
    ''' </summary>
    Private WithEvents MioHookTastiera As New clsHookTastiera
    ''' <summary>
    ''' Four slots, indices 0 to 3, matching the numbers sent by ClickSulPulsante; they stay Nothing
    ''' until ImpostaMatrici has run.
    ''' </summary>
    Private PulsantiTastiera(3) As Button
    ''' <summary>
    ''' ControlAdded fires for each child control added, so the array is refilled each time; the
    ''' assignments give the same result on every call.
    ''' </summary>
    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ImpostaMatrici()
    End Sub
    ''' <summary>
    ''' The property setters for mode, interval and colours only store values; this method applies
    ''' them to the buttons and the timer, so call it after changing them.
    ''' </summary>
    Public Sub ImpostaControllo()
        Dim i As Integer

        'imposta i colori sui pulsanti della tastiera
        For i = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(i).BackColor = m_ColorePulsante
            PulsantiTastiera(i).ForeColor = m_ColoreTestoPulsante
        Next

        'ed il colore di selezione per il controllo selezionato
        If (m_TipoInput = TipologiaInput.BiTasto) Or (m_TipoInput = TipologiaInput.MonoTasto) Or (m_TipoInput = TipologiaInput.Tastiera) Then
            ' Only the keyboard-driven modes show a highlight; in Mouse mode every button keeps
            ' the plain colours.
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If
        'imposta le temporizzazioni sul timer di scansione
        If m_TipoInput = TipologiaInput.MonoTasto Then
            ' The interval counts in steps of 250 ms: the default 4 gives 1000 ms, and the allowed
            ' range 1 to 40 gives 250 ms to 10 s.
            TimerScansione.Interval = m_IntervalloScansione * 250
            AttivaScansioneAutomatica()
        Else
            TimerScansione.Stop()
        End If
    End Sub
    ''' <summary>
    ''' This order fixes which index means which button across navigation and events.
    ''' </summary>
    Private Sub ImpostaMatrici()
        PulsantiTastiera(0) = ButtonSi
        PulsantiTastiera(1) = ButtonNo
        PulsantiTastiera(2) = ButtonParlaSintesi
        PulsantiTastiera(3) = ButtonAvanti
    End Sub
#End Region
#Region "proprieta  e variabili"

    Dim m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    Dim m_IntervalloScansione As Integer = 4
    Dim m_ColorePulsante As Drawing.Color = Drawing.Color.WhiteSmoke
    Dim m_ColoreScansione As Drawing.Color = Drawing.Color.Red
    Dim m_ColoreTestoPulsante As Drawing.Color = Drawing.Color.Black
    Dim m_ColoreTestoScansione As Drawing.Color = Drawing.Color.Black
    ''' <summary>
    ''' Index of the highlighted button, from 0 to 3, starting on the yes button.
    ''' </summary>
    Dim m_PulsanteControlloSelezionato As Integer = 0
    ''' <summary>
    ''' Forward is the last slot; AttivaAvanti and DisattivaAvanti loop up to Length - 2, which
    ''' relies on that.
    ''' </summary>
    Dim m_NumeroPulsanteAvanti As Integer = 3

    ''' <summary>
    ''' In BiTasto mode this switches how space and Return behave in the KeyUp handler.
    ''' </summary>
    Public ReadOnly Property AvantiAttivo() As Boolean
        Get
            Return PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled
        End Get
    End Property

    Public Property TipoInput() As TipologiaInput
        Get
            Return m_TipoInput
        End Get
        Set(ByVal value As TipologiaInput)
            ' The KeyUp handler reads the new mode at once, but colours and the timer change only
            ' on the next ImpostaControllo.
            m_TipoInput = value
        End Set
    End Property

    Public Property IntervalloScansione() As Integer
        Get
            Return m_IntervalloScansione
        End Get
        Set(ByVal value As Integer)
            ' An out-of-range value shows a message and keeps the old interval, without throwing.
            If value < 1 Or value > 40 Then
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information, "Impostare il tempo di scansione")
            Else
                m_IntervalloScansione = value
            End If
        End Set
    End Property

    Public Property ColorePulsante() As System.Drawing.Color
        Get
            Return m_ColorePulsante
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' CasellaADestra and CasellaASinistra use this colour to clear the old highlight, so a
            ' change shows on the next step.
            m_ColorePulsante = value
        End Set
    End Property

    Public Property ColoreScansione() As Drawing.Color
        Get
            Return m_ColoreScansione
        End Get
        Set(ByVal value As Drawing.Color)
            m_ColoreScansione = value
        End Set
    End Property
    Dim m_UsaSintesiVocale As Boolean = True
    Dim m_Testo1 As String = ""
    Dim m_Testo2 As String = ""
    Dim m_PulsantiVisibili As Boolean = True

    Public Property PulsantiVisibili() As Boolean
        Get
            Return m_PulsantiVisibili
        End Get
        Set(ByVal value As Boolean)
            ' Only the yes and no buttons are affected, and hidden buttons are skipped by the
            ' scanning loops.
            m_PulsantiVisibili = value
            ButtonSi.Visible = m_PulsantiVisibili
            ButtonNo.Visible = m_PulsantiVisibili
        End Set
    End Property

    Public Property UsaSintesiVocale() As Boolean
        Get
            Return m_UsaSintesiVocale
        End Get
        Set(ByVal value As Boolean)
            m_UsaSintesiVocale = value
            ' Hiding the speech button also takes it out of the scanning order.
            ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set
    End Property
    Public Property Testo1() As String
        Get
            Return m_Testo1
        End Get
        Set(ByVal value As String)
            m_Testo1 = value
            ButtonSi.Text = m_Testo1
        End Set
    End Property

    Public Property Testo2() As String
        Get
            Return m_Testo2
        End Get
        Set(ByVal value As String)
            m_Testo2 = value
            ButtonNo.Text = m_Testo2
        End Set
    End Property

    ''' <summary>
    ''' The timer uses whatever Interval ImpostaControllo last set.
    ''' </summary>
    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub

    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub
    ''' <summary>
    ''' Leaves only forward enabled, then moves the highlight off the disabled button: from 0 it
    ''' tries 1 and 2, both disabled, and stops on 3.
    ''' </summary>
    Public Sub AttivaAvanti()
        Dim i As Integer
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = False
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True

        If Not m_TipoInput = TipologiaInput.Mouse Then
            CasellaADestra()
        End If
    End Sub
    ''' <summary>
    ''' The reverse of AttivaAvanti: from 3 the highlight wraps to 0, which is now enabled.
    ''' </summary>
    Public Sub DisattivaAvanti()
        Dim i As Integer
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = True
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False

        If Not m_TipoInput = TipologiaInput.Mouse Then
            CasellaADestra()
        End If
    End Sub

#End Region

#Region "Eventi"


    ''' <summary>
    ''' scandisce automaticamente i vari controlli all'interno di una tastiera visibile
    ''' ed abilitata
    ''' </summary>
    Private Sub TimerScansione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        ' Each tick moves one step, which makes the automatic scan of MonoTasto mode.
        CasellaADestra()
    End Sub

    ''' <summary>
    ''' Only BackColor is reset and set, so ForeColor stays as ImpostaControllo left it.
    ''' </summary>
    Public Sub CasellaADestra()
        'togli il color scansione al controllo corrente
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        ' The loop stops on a button that is enabled and visible, or, when there is none, back on
        ' the one it started from.
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' The body runs before the test, so the highlight always moves at least one step even when
        ' the current button is valid; with all four enabled, 3 goes to 0.
        Do
            m_PulsanteControlloSelezionato += 1
            'se ho scansito tutti i pulsanti vai in testa
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
            'scandisci la tastiera fino al prossimo tasto visibile ed attivo
        Loop Until (PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible) Or m_PulsanteControlloSelezionato = Inizio
        'assegna il color scansione sul nuovo controllo
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione

    End Sub
    ''' <summary>
    ''' Mirror of CasellaADestra: steps backward and wraps from 0 to 3.
    ''' </summary>
    Public Sub CasellaASinistra()
        'togli il color scansione al controllo corrente
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato -= 1
            'se ho scansito tutti i pulsanti vai in coda
            If m_PulsanteControlloSelezionato < 0 Then
                m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
            End If
            'scandisci la tastiera fino al prossimo tasto visibile ed attivo
        Loop Until (PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible) Or m_PulsanteControlloSelezionato = Inizio
        'assegna il color scansione sul nuovo controllo
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub
    ''' <summary>
    ''' Raised by the MouseUp handlers, which do not check TipoInput, so clicks report in any mode.
    ''' </summary>
    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    Private Sub ButtonParlaSintesi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonParlaSintesi.MouseUp
        RaiseEvent ClickSulPulsante(2)
    End Sub
    Private Sub ButtonAvanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAvanti.MouseUp
        RaiseEvent ClickSulPulsante(3)
    End Sub

    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        ' A space press stops the timer, so the highlight stays still while the key is held; the
        ' release confirms it.
        If m_TipoInput <> TipologiaInput.MonoTasto Then Exit Sub
        ' Compares the key's lowercased name, which matches Keys.Space.
        If Key.ToString.ToLower = "space" Then TimerScansione.Stop()

    End Sub

    ''' <summary>
    ''' permette l'utilizzo del controllo da tastiera
    ''' </summary>
    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible
        ' Mouse mode ignores key releases completely.
        If m_TipoInput = TipologiaInput.Mouse Then Exit Sub

        'la barra pulsante pilota la selezione
        If m_TipoInput = TipologiaInput.BiTasto Then
            ' With forward active only that button is enabled, so space and Return both confirm
            ' with no movement.
            If AvantiAttivo Then
                If Key = Keys.Return Or Key.ToString.ToLower = "space" Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
                Exit Sub
            Else
                ' Otherwise space moves the highlight and Return confirms it.
                If Key.ToString.ToLower = "space" Then
                    CasellaADestra()
                End If
                If Key = Keys.Return Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
            End If

        End If
        'la barra pulsante suggerisce il controllo da selezionare e la scansione è automatica
        If m_TipoInput = TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower = "space" Then
                ' Restarts the scan that the space press stopped in KeyDown.
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                TimerScansione.Start()
            End If
        End If
        'sfruttamem,to della tastiera con le freccie
        If m_TipoInput = TipologiaInput.Tastiera Then
            ' Tastiera mode: the arrows move the highlight both ways and Return confirms.
            If Key.ToString.ToLower = "right" Then
                CasellaADestra()
            End If
            If Key.ToString.ToLower = "left" Then
                CasellaASinistra()
            End If
            If Key = Keys.Return Then

                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases the hook so its key events stop once the control is disposed.
    ''' </summary>
    Private Sub CtrlSiNoSintesiAvanti_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub

    ''' <summary>
    ''' Carries the index highlighted at the time of confirmation, using the same numbering as
    ''' PulsantiTastiera.
    ''' </summary>
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)

#End Region


    ''' <summary>
    ''' The yes and no buttons send 0 and 1, matching their slots in PulsantiTastiera.
    ''' </summary>
    Private Sub ButtonSi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonSi.MouseUp
        RaiseEvent ClickSulPulsante(0)
    End Sub

    Private Sub ButtonNo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonNo.MouseUp
        RaiseEvent ClickSulPulsante(1)
    End Sub

End Class
