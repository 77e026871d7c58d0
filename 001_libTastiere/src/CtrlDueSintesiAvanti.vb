' A user control with four buttons that can be driven by mouse or by keys reported from a
' clsHookTastiera instance, with one highlighted button whose index is shared by the navigation
' and confirmation code. Each button's MouseUp raises ClickSulPulsante with its array index. In
' the key modes, the highlight is moved by CasellaADestra or CasellaASinistra, either from arrow
' or space keys or, in MonoTasto, from a timer, and a confirming key raises PulsanteConfermato
' with the same index. Callers set the properties and then call ImpostaControllo to apply colours
' and start or stop the timer. AttivaAvanti and DisattivaAvanti toggle between only the last
' button being usable and the other three being usable.
Imports System.ComponentModel
Public Class CtrlDueSintesiAvanti
    Private WithEvents MioHookTastiera As New clsHookTastiera

    ''' <summary>
    ''' Indexes 0 to 3 are the numbers passed in both public events; ImpostaMatrici fills them.
    ''' </summary>
    Dim PulsantiTastiera(3) As Button

    Private m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    ''' <summary>
    ''' Scan step in quarter seconds: ImpostaControllo multiplies it by 250, so the default 4 gives
    ''' a 1000 ms timer interval.
    ''' </summary>
    Private m_IntervalloScansione As Integer = 4
    Private m_ColorePulsante As Color = Color.WhiteSmoke
    Private m_ColoreScansione As Color = Color.Red
    Private m_ColoreTestoPulsante As Color = Color.Black
    Private m_ColoreTestoScansione As Color = Color.Black


    ''' <summary>
    ''' Index of the highlighted button, kept in the range 0 to 3 by the wrapping in CasellaADestra
    ''' and CasellaASinistra.
    ''' </summary>
    Private m_PulsanteControlloSelezionato As Integer = 0
    ''' <summary>
    ''' Must match the slot ButtonAvanti gets in ImpostaMatrici; AttivaAvanti and DisattivaAvanti
    ''' also treat this button as the last entry of the array.
    ''' </summary>
    Private m_NumeroPulsanteAvanti As Integer = 3

    Private m_FontPulsanti As Font = New Font("Verdana", 18, FontStyle.Regular)


    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)

    Private m_UsaSintesiVocale As Boolean = True
    Private m_Testo1 As String = ""
    Private m_Testo2 As String = ""
    Private m_PulsantiVisibili As Boolean = True

    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Runs for every child control added, so the array is simply reassigned each time with the
        ' same four buttons.
        Call ImpostaMatrici()
    End Sub

    Public Sub ImpostaControllo()
        ' Clears every highlight first, so only one button shows the scan colours afterwards.
        For i = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(i).BackColor = m_ColorePulsante
            PulsantiTastiera(i).ForeColor = m_ColoreTestoPulsante
        Next i

        ' Every mode except Mouse shows the highlight.
        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto Or m_TipoInput = TipologiaInput.Tastiera Then
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione

        End If

        If m_TipoInput = TipologiaInput.MonoTasto Then
            ' For example, IntervalloScansione 40 gives a 10000 ms step, the slowest the property
            ' setter allows.
            TimerScansione.Interval = m_IntervalloScansione * 250
            Call AttivaScansioneAutomatica() ' Abilita il timer di scansione automatica

        Else
            'Disabilita il timer di scansione automatica
            TimerScansione.Stop()
        End If

    End Sub

    Private Sub ImpostaMatrici()

        PulsantiTastiera(0) = Button1
        PulsantiTastiera(1) = Button2
        PulsantiTastiera(2) = ButtonParlaSintesi
        PulsantiTastiera(3) = ButtonAvanti

    End Sub

    Public ReadOnly Property AvantiAttivo() As Boolean
        Get
            Return PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled
        End Get
    End Property

    Public Property TipoInput() As libTastiere.CtrlDueSintesiAvanti.TipologiaInput
        Get
            Return m_TipoInput
        End Get
        Set(ByVal Value As CtrlDueSintesiAvanti.TipologiaInput)
            m_TipoInput = Value
        End Set
    End Property

    Public Property IntervalloScansione() As Integer
        Get
            Return m_IntervalloScansione
        End Get
        Set(ByVal Value As Integer)
            ' An out-of-range value leaves the old interval in place; an accepted value only
            ' reaches the timer at the next ImpostaControllo call.
            If Value < 1 Or Value > 40 Then
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information, "Impostare il tempo di scansione")
            Else
                m_IntervalloScansione = Value
            End If
        End Set
    End Property

    Public Property ColorePulsante() As Color
        Get
            Return m_ColorePulsante
        End Get
        Set(ByVal Value As Color)
            ' Stored only; the colour is applied by ImpostaControllo or when the highlight moves
            ' off a button.
            m_ColorePulsante = Value
        End Set
    End Property

    Public Property ColoreScansione() As Color
        Get
            Return m_ColoreScansione
        End Get
        Set(ByVal Value As Color)
            m_ColoreScansione = Value
        End Set
    End Property

    Public Property PulsantiVisibili() As Boolean
        Get
            Return m_PulsantiVisibili
        End Get
        Set(ByVal Value As Boolean)
            ' Hidden buttons are skipped by the highlight loops and cannot be confirmed by key.
            m_PulsantiVisibili = Value
            Button1.Visible = m_PulsantiVisibili
            Button2.Visible = m_PulsantiVisibili
        End Set
    End Property

    Public Property UsaSintesiVocale() As Boolean
        Get
            Return m_UsaSintesiVocale
        End Get
        Set(ByVal Value As Boolean)
            m_UsaSintesiVocale = Value
            ' Hides index 2, so keyboard navigation passes over it while it is hidden.
            ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set
    End Property

    Public Property Testo1() As String
        Get
            Return m_Testo1
        End Get
        Set(ByVal Value As String)
            m_Testo1 = Value
            Button1.Text = m_Testo1
        End Set
    End Property

    Public Property Testo2() As String
        Get
            Return m_Testo2
        End Get
        Set(ByVal Value As String)
            m_Testo2 = Value
            Button2.Text = m_Testo2
        End Set

    End Property

    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub

    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub

    Public Sub AttivaAvanti()
        ' Length - 2 stops before the last entry, so indexes 0 to 2 are disabled and only the
        ' Avanti button stays usable.
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = False
        Next i
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True

        ' Moving once puts the highlight on the only enabled button if it is visible: from 0, it
        ' steps past disabled 1 and 2 and stops on 3.
        If m_TipoInput <> TipologiaInput.Mouse Then

            CasellaADestra()
        End If
    End Sub

    Public Sub DisattivaAvanti()
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = True
        Next i
        ' If the highlight was on 3, the following move wraps it to 0, or to the next enabled and
        ' visible button.
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False

        If m_TipoInput <> TipologiaInput.Mouse Then

            CasellaADestra()
        End If

    End Sub

    Private Sub TimerScansione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub

    ' Porta il focus sull'elemento di controllo successivo
    Public Sub CasellaADestra()

        ' Only BackColor is reset here and set again below; ForeColor is changed solely by
        ' ImpostaControllo.
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante

        ' The index always moves at least one step and wraps around. It stops on a button that
        ' is both enabled and visible, or, when there is none, back on the one it started from.
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato + 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then m_PulsanteControlloSelezionato = 0
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible = True Or m_PulsanteControlloSelezionato = Inizio

        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione

    End Sub

    ' Porta il focus sull'elemento di controllo precedente
    Public Sub CasellaASinistra()

        ' Mirror of CasellaADestra: it steps backwards, wrapping from 0 to the last index, and
        ' stops on an enabled and visible button or back at the start.
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante

        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato - 1
            If m_PulsanteControlloSelezionato < 0 Then m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible = True Or m_PulsanteControlloSelezionato = Inizio

        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione

    End Sub

    Private Sub Pulsanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


    End Sub

    Private Sub Button1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseUp
        ' Mouse-up events are raised in every input mode, including the key modes.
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

    Public Property FontPulsanti() As Font
        Get
            Return m_FontPulsanti
        End Get
        Set(ByVal Value As Font)
            ' Only the first two buttons take this font; the other two keep their own.
            m_FontPulsanti = Value
            Button1.Font = m_FontPulsanti
            Button2.Font = m_FontPulsanti

        End Set
    End Property

    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown

        ' Holding space in MonoTasto freezes the scan so the highlight cannot move before the key
        ' is released.
        If (m_TipoInput <> TipologiaInput.MonoTasto) Then Exit Sub

        ' Keys are matched by their lower-case enum names, such as "space", "left" and
        ' "right"; Return by its code, as Mono names it Enter.
        If (Key.ToString.ToLower = "space") Then ' On/Off della scansione automatica del timer quando è premuto il tasto spazio
            TimerScansione.Stop()
        End If

    End Sub

    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible

        ' Confermabile is read before any move below, so it refers to the button highlighted when
        ' the key came up.
        If m_TipoInput = TipologiaInput.Mouse Then Exit Sub 'non si gestisce da qui

        If m_TipoInput = TipologiaInput.BiTasto Then


            ' With Avanti active, space confirms instead of moving, so the user can accept the
            ' single usable button without stepping around.
            If AvantiAttivo Then ' Con l'avanti è attivo, si è entrati in un sottomenu, con il tasto spazio non sposto la casella ma confermo la scelta
                ' Exit Sub is reached only for these keys; other keys fall through to the later
                ' mode checks, which do not match BiTasto.
                If (Key = Keys.Return Or Key.ToString.ToLower = "space") Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                    Exit Sub
                End If

            Else
                ' In BiTasto without Avanti, space steps the highlight and Return confirms, giving
                ' a two-key scan.
                If (Key.ToString.ToLower = "space") Then CasellaADestra()
                If (Key = Keys.Return) And Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)

            End If
        End If

        If m_TipoInput = TipologiaInput.MonoTasto Then

            If (Key.ToString.ToLower = "space") Then

                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                ' Release of space both confirms the highlighted button and resumes the scan
                ' stopped in KeyDown.
                TimerScansione.Start() ' On/Off della scansione automatica del timer quando è premuto il tasto spazio
            End If


        End If

        ' Arrow keys move in either direction and only Return confirms.
        If m_TipoInput = TipologiaInput.Tastiera Then
            ' la gestione degli eventi è interna al controllo
            If (Key.ToString.ToLower = "right") Then CasellaADestra()
            If (Key.ToString.ToLower = "left") Then CasellaASinistra()
            If (Key = Keys.Return) And Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)

        End If

    End Sub

    Private Sub CtrlDueSintesiAvanti_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The hook is released and the reference cleared when the control is disposed.
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub

    Private Sub CtrlDueSintesiAvanti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Selects which handlers react: Mouse ignores all hooked keys, while the other three values
    ''' choose how keys move and confirm the highlight.
    ''' </summary>
    Public Enum TipologiaInput As Integer
        Mouse = 0
        Tastiera = 1
        BiTasto = 2
        MonoTasto = 3

    End Enum

End Class
