''' <summary>
''' A user control with four buttons: Button1, Button2, ButtonParlaSintesi and ButtonAvanti. Any of
''' them can be picked with the mouse or, depending on TipoInput, with keys or a timed highlight. A
''' mouse release raises ClickSulPulsante with the button's fixed array index. Key events from
''' MioHookTastiera move a highlight whose index is kept in m_PulsanteControlloSelezionato, and
''' raise PulsanteConfermato with that index. In MonoTasto mode TimerScansione advances the
''' highlight on each tick, and a space press pauses it and confirms. ImpostaControllo applies the
''' mode, colours and timer period, which the property setters only store, so call it after changing
''' them.
''' </summary>
Public Class CtrlDueLargheSintesiAvanti

    Private WithEvents MioHookTastiera As New clsHookTastiera

    ''' <summary>
    ''' Holds the four buttons in scan order, indices 0 to 3, the same indices carried by
    ''' ClickSulPulsante and PulsanteConfermato; the elements stay Nothing until ImpostaMatrici
    ''' runs.
    ''' </summary>
    Dim PulsantiTastiera(3) As Button
    Dim m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    ''' <summary>
    ''' Scan period in quarter-seconds: ImpostaControllo multiplies it by 250 to get
    ''' TimerScansione's milliseconds, so the default 4 gives 1000 ms.
    ''' </summary>
    Dim m_IntervalloScansione As Integer = 4
    Dim m_ColorePulsante As Color = Color.WhiteSmoke
    Dim m_ColoreScansione As Color = Color.Red
    Dim m_ColoreTestoPulsante As Color = Color.Black
    Dim m_ColoreTestoScansione As Color = Color.Black
    ''' <summary>
    ''' Index of the highlighted button, shared by the scan methods, the timer and the key handlers;
    ''' both scan methods wrap it, so it stays within 0 to 3.
    ''' </summary>
    Dim m_PulsanteControlloSelezionato As Integer = 0
    ''' <summary>
    ''' Array index of ButtonAvanti; AttivaAvanti and DisattivaAvanti loop only over indices 0 to
    ''' Length-2, so this must remain the last index.
    ''' </summary>
    Dim m_NumeroPulsanteAvanti As Integer = 3
    Dim m_FontPulsanti As Font = New Font("Verdana", 18, FontStyle.Regular)

    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)

    Dim m_UsaSintesiVocale As Boolean = True
    Dim m_Testo1 As String = ""
    Dim m_Testo2 As String = ""
    Dim m_PulsantiVisibili As Boolean = True

    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Runs for each control the designer adds, refilling the array every time; methods that
        ' index the array must not run before the four buttons exist, or they read Nothing.
        ImpostaMatrici()

    End Sub


    ''' <summary>
    ''' Repaints every button in the normal colours, then highlights the selected one in every mode
    ''' except Mouse. With MonoTasto it sets the timer period and starts scanning; any other mode
    ''' stops the timer.
    ''' </summary>
    Public Sub ImpostaControllo()
        Dim I As Integer
        For I = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(I).BackColor = m_ColorePulsante
            PulsantiTastiera(I).ForeColor = m_ColoreTestoPulsante
        Next
        If m_TipoInput = TipologiaInput.BiTasto _
        Or m_TipoInput = TipologiaInput.MonoTasto _
        Or m_TipoInput = TipologiaInput.Tastiera Then
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If


        If m_TipoInput = TipologiaInput.MonoTasto Then
            TimerScansione.Interval = m_IntervalloScansione * 250
            AttivaScansioneAutomatica()
        Else
            TimerScansione.Stop()
        End If
    End Sub

    Private Sub ImpostaMatrici()
        PulsantiTastiera(0) = Button1
        PulsantiTastiera(1) = Button2
        PulsantiTastiera(2) = ButtonParlaSintesi
        PulsantiTastiera(3) = ButtonAvanti
    End Sub

    ReadOnly Property AvantiAttivo() As Boolean
        Get
            Return PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled
        End Get
    End Property


    Public Enum TipologiaInput
        Mouse
        Tastiera
        BiTasto
        MonoTasto
    End Enum

    Property TipoInput() As TipologiaInput
        Get
            Return m_TipoInput
        End Get
        Set(ByVal value As TipologiaInput)
            m_TipoInput = value
        End Set
    End Property

    Property IntervalloScansione() As Integer
        Get
            Return m_IntervalloScansione
        End Get
        Set(ByVal value As Integer)
            ' An out-of-range value shows a message and keeps the previous interval; 1 to 40 maps
            ' to 250 ms through 10 s once ImpostaControllo applies it.
            If value < 1 Or value > 40 Then
                MsgBox("Inserire un numero da 1 a 40", vbInformation, "Impostare il tempo di scansione")
                Exit Property
            End If

            m_IntervalloScansione = value
        End Set
    End Property

    Property ColorePulsante() As Color
        Get
            Return m_ColorePulsante
        End Get
        Set(ByVal value As Color)
            m_ColorePulsante = value

        End Set
    End Property

    Property ColoreScansione() As Color
        Get
            Return m_ColoreScansione
        End Get
        Set(ByVal value As Color)
            m_ColoreScansione = value
        End Set
    End Property

    Property PulsantiVisibili() As Boolean
        Get
            Return m_PulsantiVisibili
        End Get
        Set(ByVal Value As Boolean)
            ' Hidden buttons are skipped by CasellaADestra and CasellaASinistra, so hiding these
            ' two leaves only indices 2 and 3 in the scan.
            m_PulsantiVisibili = Value
            Button1.Visible = m_PulsantiVisibili
            Button2.Visible = m_PulsantiVisibili
        End Set
    End Property

    Property UsaSintesiVocale() As Boolean
        Get
            Return m_UsaSintesiVocale
        End Get
        Set(ByVal Value As Boolean)
            m_UsaSintesiVocale = Value
            ' Hiding this button also drops index 2 from the scan.
            Me.ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set
    End Property

    Property Testo1() As String
        Get
            Return m_Testo1
        End Get
        Set(ByVal Value As String)
            m_Testo1 = Value
            Button1.Text = m_Testo1
        End Set
    End Property


    Property Testo2() As String
        Get
            Return m_Testo2
        End Get
        Set(ByVal Value As String)
            m_Testo2 = Value
            Button2.Text = m_Testo2
        End Set
    End Property

    Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub

    Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub

    '****************************************************************************
#Region "AVANTI"
    ''' <summary>
    ''' Disables indices 0 to 2 and enables ButtonAvanti, then, unless input is by mouse, steps the
    ''' highlight right; from any start the search ends on index 3, e.g. from 1 it tries 2
    ''' (disabled) and stops at 3.
    ''' </summary>
    Public Sub AttivaAvanti()
        For I As Integer = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(I).Enabled = False
        Next

        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True
        If m_TipoInput = CtrlDueLargheSintesiAvanti.TipologiaInput.Mouse Then Exit Sub
        CasellaADestra()

    End Sub

    ''' <summary>
    ''' Re-enables indices 0 to 2 and disables ButtonAvanti; the step right then moves the highlight
    ''' off index 3, wrapping to 0, or further on if Button1 is hidden.
    ''' </summary>
    Public Sub DisattivaAvanti()
        For I As Integer = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(I).Enabled = True
        Next

        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False
        If m_TipoInput = CtrlDueLargheSintesiAvanti.TipologiaInput.Mouse Then Exit Sub
        CasellaADestra()
    End Sub
#End Region

    ''' <summary>
    ''' Each tick moves the highlight one enabled, visible button to the right; ImpostaControllo
    ''' starts the timer in MonoTasto mode and every space release restarts it.
    ''' </summary>
    Private Sub TimerScansione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub


    Public Sub CasellaADestra()
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante     'rimetto lo sfondo originale al pulsante appena cliccato
        ' Disabled and hidden buttons are skipped. With none enabled and visible (Visible reads
        ' False while the form is hidden), the search stops back on the button it started from.
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' E.g. from 1 with ButtonParlaSintesi hidden and ButtonAvanti disabled: it tries 2, then
        ' 3, then wraps to 0 and stops there if Button1 is enabled and visible.
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato + 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then m_PulsanteControlloSelezionato = 0

        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione 'evidenzio il nuovo bottone attivo

    End Sub

    ''' <summary>
    ''' Mirror of CasellaADestra for the left arrow: it steps down, wrapping from 0 to 3, skips
    ''' disabled or hidden buttons and stops back on the start if none qualify; from 0 with
    ''' ButtonAvanti disabled it tries 3, then lands on 2.
    ''' </summary>
    Public Sub CasellaASinistra()
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante     'rimetto lo sfondo originale al pulsante appena cliccato

        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato - 1
            If m_PulsanteControlloSelezionato < 0 Then m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1

        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione 'evidenzio il nuovo bottone attivo
    End Sub

    '******************************************************
#Region "CLICK PULSANTE - MOUSE"
    Private Sub Pulsanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub Button1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseUp
        ' Each MouseUp raises ClickSulPulsante with the button's array index, whatever TipoInput
        ' is set to.
        RaiseEvent ClickSulPulsante(0)
    End Sub

    Private Sub Button2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseUp
        RaiseEvent ClickSulPulsante(1)
    End Sub

    Private Sub ButtonParlaSintesi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonParlaSintesi.MouseUp
        RaiseEvent ClickSulPulsante(2)
    End Sub

    Private Sub ButtonAvanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAvanti.MouseUp
        RaiseEvent ClickSulPulsante(3)
    End Sub
#End Region

    Property FontPulsanti() As Font
        Get
            Return m_FontPulsanti
        End Get
        Set(ByVal value As Font)
            ' Only Button1 and Button2 take the font; the initial Verdana 18 in the field reaches
            ' them only once this setter runs.
            m_FontPulsanti = value
            Button1.Font = m_FontPulsanti
            Button2.Font = m_FontPulsanti
        End Set
    End Property


    ''' <summary>
    ''' In MonoTasto mode a space press stops the scan, so the highlight cannot move while the key
    ''' is held; KeyUp then confirms and restarts it.
    ''' </summary>
    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        If m_TipoInput <> CtrlDueLargheSintesiAvanti.TipologiaInput.MonoTasto Then Exit Sub
        If Key.ToString.ToLower = "space" Then TimerScansione.Stop()
    End Sub


    ''' <summary>
    ''' Key names are compared in lower case: "space", "left", "right"; Return by its code (Mono names it Enter).
    ''' </summary>
    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible
        ' Mouse mode ignores keys entirely; each other mode is handled by its own block below.
        If m_TipoInput = CtrlDueLargheSintesiAvanti.TipologiaInput.Mouse Then Exit Sub

        If m_TipoInput = CtrlDueLargheSintesiAvanti.TipologiaInput.BiTasto Then
            ' After AttivaAvanti the other buttons are disabled and the highlight rests on
            ' ButtonAvanti, so space and Return both confirm it and nothing steps.
            If AvantiAttivo Then
                If (Key = Keys.Return Or Key.ToString.ToLower = "space") And Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                Exit Sub
            Else
                ' Otherwise space steps right and Return confirms; Confermabile was read before
                ' the step, but Return never moves the highlight, so it still matches the
                ' confirmed button.
                If Key.ToString.ToLower = "space" Then CasellaADestra()
                If (Key = Keys.Return) And Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
            End If

        End If
        If m_TipoInput = CtrlDueLargheSintesiAvanti.TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower = "space" Then
                ' Confirms the button that was highlighted when space went down, then restarts the
                ' timer, which waits a full interval before the next step.
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                TimerScansione.Start()
            End If
        End If

        If m_TipoInput = CtrlDueLargheSintesiAvanti.TipologiaInput.Tastiera Then
            ' Arrow keys step the highlight either way and Return confirms it.
            If Key.ToString.ToLower = "right" Then CasellaADestra()
            If Key.ToString.ToLower = "left" Then CasellaASinistra()
            If (Key = Keys.Return) And Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
        End If


    End Sub

    Private Sub CtrlDueLargheSintesiAvanti_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Setting the WithEvents field to Nothing afterwards detaches the KeyDown and KeyUp
        ' handlers from the hook.
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub
End Class
