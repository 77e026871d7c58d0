' A five-button strip (three text buttons, a speech button and a forward button) that can be
' driven by mouse, by arrow keys, or by switch scanning, where one or two keys move a highlight
' and confirm it. Mouse releases raise ClickSulPulsante with the button's index, while keys
' arriving from the keyboard hook move the highlight index m_PulsanteControlloSelezionato and
' raise PulsanteConfermato. The PulsantiTastiera array must be filled by ImpostaMatrici before any
' other member touches it. Property setters only store the mode, interval and colours, and
' ImpostaControllo applies them.
Imports System.Drawing
Imports System.Windows.Forms
Public Class CtrlTreLargheBassoSintesiAvanti

    ''' <summary>
    ''' Selects how KeyUp interprets keys: Mouse ignores keys, Tastiera moves with Left/Right and
    ''' confirms with Return, BiTasto steps with Space and confirms with Return, and MonoTasto
    ''' confirms with Space while a timer moves the highlight.
    ''' </summary>
    Public Enum TipologiaInput
        Mouse = 0
        Tastiera = 1
        BiTasto = 2
        MonoTasto = 3
    End Enum

    Private WithEvents MioHookTastiera As New clsHookTastiera()

    ''' <summary>
    ''' Indices 0 to 4 follow the order set in ImpostaMatrici, and every event reports a position in
    ''' this array.
    ''' </summary>
    Public PulsantiTastiera(4) As Button
    
    Private m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    ''' <summary>
    ''' Scan step in quarter-seconds: the default 4 gives a 1000 ms timer interval.
    ''' </summary>
    Private m_IntervalloScansione As Integer = 4
    
    Private m_ColorePulsante As Color = Color.WhiteSmoke
    Private m_ColoreScansione As Color = Color.Red
    Private m_ColoreTestoPulsante As Color = Color.Black
    Private m_ColoreTestoScansione As Color = Color.Black
    ''' <summary>
    ''' Index of the highlighted button, kept in 0..4 by the wrap-around in CasellaADestra and
    ''' CasellaASinistra.
    ''' </summary>
    Private m_PulsanteControlloSelezionato As Integer = 0
    ''' <summary>
    ''' Index of the forward button. AttivaAvanti and DisattivaAvanti treat the last array slot as
    ''' this button, so it must stay 4.
    ''' </summary>
    Private m_NumeroPulsanteAvanti As Integer = 4
    Private m_FontPulsanti As Font = New Font("Verdana", 18, FontStyle.Regular)

    'evento di click su un pulsante
    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    'evento pulsante confermato con tastiera o doppio tasto
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)

    Private m_UsaSintesiVocale As Boolean = True

    Private m_Testo1 As String = ""
    Private m_Testo2 As String = ""
    Private m_Testo3 As String = ""
    Private m_PulsantiVisibili As Boolean = True

    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Each added control rebuilds the whole array, so once the designer has added the buttons
        ' every slot holds its button.
        ImpostaMatrici()
    End Sub

    ''' <summary>
    ''' Repaints all buttons in their normal colours, then marks the highlighted one in every mode
    ''' except Mouse. It also starts or stops the scan timer, so it has to be called again after
    ''' changing TipoInput or IntervalloScansione.
    ''' </summary>
    Public Sub ImpostaControllo()
        Dim Pulsante As Integer
        For Pulsante = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(Pulsante).BackColor = m_ColorePulsante
            PulsantiTastiera(Pulsante).ForeColor = m_ColoreTestoPulsante
        Next
        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto Or m_TipoInput = TipologiaInput.Tastiera Then
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If
        If m_TipoInput = TipologiaInput.MonoTasto Then
            ' For example, an interval of 10 gives 10 * 250 = 2500 ms between highlight moves.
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

    Public ReadOnly Property AvantiAttivo() As Boolean
        Get
            ' Forward counts as active purely by its Enabled flag, and this decides how Space
            ' behaves in BiTasto mode.
            Return PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled
        End Get
    End Property

    Public Property TipoInput() As TipologiaInput
        Get
            Return m_TipoInput
        End Get
        Set(ByVal value As TipologiaInput)
            ' Only stored here. The highlight and timer change when ImpostaControllo runs.
            m_TipoInput = value
        End Set
    End Property

    Public Property IntervalloScansione() As Integer
        Get
            Return m_IntervalloScansione
        End Get
        Set(ByVal value As Integer)
            ' A value outside 1..40 shows a message and keeps the previous interval, so the timer
            ' always ranges from 250 to 10000 ms.
            If value < 1 Or value > 40 Then
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information, "Impostare il tempo di scansione")
            Else
                m_IntervalloScansione = value
            End If
        End Set
    End Property

    Public Property ColorePulsante() As Color
        Get
            Return m_ColorePulsante
        End Get
        Set(ByVal value As Color)
            m_ColorePulsante = value
        End Set
    End Property

    Public Property ColoreScansione() As Color
        Get
            Return m_ColoreScansione
        End Get
        Set(ByVal value As Color)
            m_ColoreScansione = value
        End Set
    End Property

    Public Property PulsantiVisibili() As Boolean
        Get
            Return m_PulsantiVisibili
        End Get
        Set(ByVal value As Boolean)
            m_PulsantiVisibili = value
            ' Only the three text buttons are affected. The speech and forward buttons keep their
            ' own visibility.
            Button1.Visible = m_PulsantiVisibili
            Button2.Visible = m_PulsantiVisibili
            Button3.Visible = m_PulsantiVisibili
        End Set
    End Property

    Public Property UsaSintesiVocale() As Boolean
        Get
            Return m_UsaSintesiVocale
        End Get
        Set(ByVal value As Boolean)
            m_UsaSintesiVocale = value
            ' Hiding the speech button removes it from the scan, because the highlight skips
            ' buttons that are not visible.
            ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set
    End Property

    Public Property Testo1() As String
        Get
            Return m_Testo1
        End Get
        Set(ByVal value As String)
            m_Testo1 = value
            Button1.Text = m_Testo1
        End Set
    End Property

    Public Property Testo2() As String
        Get
            Return m_Testo2
        End Get
        Set(ByVal value As String)
            m_Testo2 = value
            Button2.Text = m_Testo2
        End Set
    End Property

    Public Property Testo3() As String
        Get
            Return m_Testo3
        End Get
        Set(ByVal value As String)
            m_Testo3 = value
            Button3.Text = m_Testo3
        End Set
    End Property

    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub

    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub

    ''' <summary>
    ''' Leaves only the forward button usable by disabling slots 0 to 3. In keyboard modes it then
    ''' steps the highlight right, which lands on forward, the only enabled slot.
    ''' </summary>
    Public Sub AttivaAvanti()
        Dim Pulsante As Integer
        For Pulsante = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(Pulsante).Enabled = False
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True
        If m_TipoInput <> TipologiaInput.Mouse Then
            CasellaADestra()
        End If
    End Sub

    ''' <summary>
    ''' The reverse of AttivaAvanti: slots 0 to 3 are enabled and forward is disabled. The highlight
    ''' then steps right to the next enabled, visible button, wrapping past the end.
    ''' </summary>
    Public Sub DisattivaAvanti()
        Dim Pulsante As Integer
        For Pulsante = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(Pulsante).Enabled = True
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False
        If m_TipoInput <> TipologiaInput.Mouse Then
            CasellaADestra()
        End If
    End Sub

    Private Sub TimerScansione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub

    ''' <summary>
    ''' Moves the highlight to the next enabled, visible button, wrapping from 4 to 0. And binds
    ''' tighter than Or, so the loop also stops on reaching the start index. For example, from 3
    ''' with only button 1 usable, it tries 4, then 0, then stops at 1. Only the BackColor changes,
    ''' and the ForeColor is left as it was.
    ''' </summary>
    Public Sub CasellaADestra()
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato += 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub

    ''' <summary>
    ''' Mirror of CasellaADestra, moving downward and wrapping from 0 to 4.
    ''' </summary>
    Public Sub CasellaASinistra()
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato -= 1
            If m_PulsanteControlloSelezionato < 0 Then
                m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
            End If
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub

    Private Sub Button1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseUp
        ' Raised on mouse release whatever TipoInput is, carrying the fixed array index of the
        ' button.
        RaiseEvent ClickSulPulsante(0)
    End Sub

    Private Sub Button2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseUp
        RaiseEvent ClickSulPulsante(1)
    End Sub

    Private Sub Button3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseUp
        RaiseEvent ClickSulPulsante(2)
    End Sub

    Private Sub ButtonParlaSintesi_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonParlaSintesi.MouseUp
        RaiseEvent ClickSulPulsante(3)
    End Sub

    Private Sub ButtonAvanti_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAvanti.MouseUp
        RaiseEvent ClickSulPulsante(4)
    End Sub

    Public Property FontPulsanti() As Font
        Get
            Return m_FontPulsanti
        End Get
        Set(ByVal value As Font)
            m_FontPulsanti = value
            ' As with visibility, the speech and forward buttons keep their own font.
            Button1.Font = m_FontPulsanti
            Button2.Font = m_FontPulsanti
            Button3.Font = m_FontPulsanti
        End Set
    End Property

    ''' <summary>
    ''' In MonoTasto mode, pressing Space stops the scan so the highlight stays on its button until
    ''' the key is released.
    ''' </summary>
    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        If m_TipoInput <> TipologiaInput.MonoTasto Then Return
        If Key.ToString.ToLower = "space" Then
            TimerScansione.Stop()
        End If
    End Sub

    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible
        ' Keys do nothing in Mouse mode. Each mode below checks its own keys, and Confermabile has
        ' already been read before any highlight move.
        If m_TipoInput = TipologiaInput.Mouse Then Return
        If m_TipoInput = TipologiaInput.BiTasto Then
            ' While forward is active, Space and Return both confirm, since the highlight can only
            ' be on forward.
            If AvantiAttivo Then
                If Key = Keys.Return Or Key.ToString.ToLower = "space" Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
            Else
                ' Space steps once, giving manual scanning with one key to move and one to
                ' confirm.
                If Key.ToString.ToLower = "space" Then
                    CasellaADestra()
                End If
                If Key = Keys.Return Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
            End If
        End If
        If m_TipoInput = TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower = "space" Then
                ' On release, Space confirms the highlighted button and then restarts the timer
                ' stopped in KeyDown, which starts a full interval before the next move.
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                TimerScansione.Start()
            End If
        End If
        If m_TipoInput = TipologiaInput.Tastiera Then
            ' The key name compared in lower case matches Keys.Right and Keys.Left.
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

    Private Sub CtrlTreLargheBassoSintesiAvanti_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Releases the keyboard hook when the control is disposed, so its key events stop reaching
        ' this instance.
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub

End Class
