''' <summary>
''' A strip of seven buttons (five answer buttons, a speech button and a forward button) from which
''' the user picks one, either with the mouse or with keys captured through MioHookTastiera. A
''' mouse-up on any button raises ClickSulPulsante with that button's fixed index. A key release
''' raises PulsanteConfermato with the highlighted index, and what each key does depends on
''' TipoInput. PulsantiTastiera maps indices to buttons and is shared by every navigation method,
''' while m_PulsanteControlloSelezionato holds the highlight that CasellaADestra and
''' CasellaASinistra move. Setters only store values, so ImpostaControllo must run afterwards to
''' apply colours, highlight and the MonoTasto timer.
''' </summary>
Public Class CtrlCinqueSintesiAvanti

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared with upper bound 6, so it holds seven buttons: indices 0 to 4 are the answer
    ''' buttons, 5 is the speech button and 6 is the forward button, in the order ImpostaMatrici
    ''' fills them.
    ''' </summary>
    Private PulsantiTastiera(6) As Button 'Pulsante di controllo
    Private m_TipoInput As TipologiaInput = TipologiaInput.BiTasto   'Indica il tipo di Input utilizzato
    ''' <summary>
    ''' Counted in quarter seconds: ImpostaControllo multiplies it by 250 ms, so the default 4 gives
    ''' a 1000 ms tick, and the allowed 1 to 40 gives 250 ms to 10 s.
    ''' </summary>
    Private m_IntervalloScansione As Integer = 4  'Indica l'intervallo di scansione del controllo in caso di entrambi i tasti premuti
    Private m_ColorePulsante As Color = Color.WhiteSmoke
    Private m_ColoreScansione As Color = Color.Red
    Private m_ColoreTestoPulsante As Color = Color.Black
    Private m_ColoreTestoScansione As Color = Color.Black
    ''' <summary>
    ''' Index into PulsantiTastiera of the highlighted button; it starts at 0 and is moved only by
    ''' CasellaADestra and CasellaASinistra.
    ''' </summary>
    Private m_PulsanteControlloSelezionato As Integer = 0
    ''' <summary>
    ''' AttivaAvanti and DisattivaAvanti loop up to Length - 2, so they rely on this index being the
    ''' last one, 6.
    ''' </summary>
    Private m_NumeroPulsanteAvanti As Integer = 6
    Private m_FontPulsanti As Font = New Font("Verdana", 18, FontStyle.Regular)
    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer) 'Evento scatenato in caso di avvenuta scelta del pulsante di controllo
    Private WithEvents MioHookTastiera As New clsHookTastiera  'Questo oggetto rimane in ascolto degli eventi generati dalla pressione dei tasti
    Private m_UsaSintesiVocale As Boolean = True
    Private m_Testo1 As String = ""
    Private m_Testo2 As String = ""
    Private m_Testo3 As String = ""
    Private m_Testo4 As String = ""
    Private m_Testo5 As String = ""
    Private m_PulsantiVisibili As Boolean = True

    'Enumerazione che indica il tipo di Input
    Enum TipologiaInput
        Mouse
        Tastiera
        BiTasto
        MonoTasto
    End Enum

    ''' <summary>
    ''' The handler fires once for each child control added, so ImpostaMatrici runs several times;
    ''' it re-reads all seven fields each time, so the array is complete once the last button has
    ''' been added.
    ''' </summary>
    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        'Imposta le matrici dei pulsanti, non appena un pulsante viene aggiunto al form, in modo da evitare errori di referenza non settata
        ImpostaMatrici()
    End Sub

    ''' <summary>
    ''' Only keyboard modes get a highlight; in Mouse mode every button is left in its normal
    ''' colours.
    ''' </summary>
    Public Sub ImpostaControllo()
        Dim i As Integer
        'Imposta il colore normale di tutti i pulsanti
        For i = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(i).BackColor = m_ColorePulsante
            PulsantiTastiera(i).ForeColor = m_ColoreTestoPulsante
        Next
        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto _
            Or m_TipoInput = TipologiaInput.Tastiera Then
            'Imposta il colore del pulsante, per indicare quale è attivato
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If
        If m_TipoInput = TipologiaInput.MonoTasto Then
            'Avvia la scansione automatica
            TimerScansione.Interval = m_IntervalloScansione * 250
            AttivaScansioneAutomatica()
        Else
            TimerScansione.Stop()
        End If
    End Sub

    ''' <summary>
    ''' This order fixes what each index means to ClickSulPulsante, PulsanteConfermato and
    ''' m_NumeroPulsanteAvanti; reordering it changes the numbers clients receive.
    ''' </summary>
    Private Sub ImpostaMatrici()
        PulsantiTastiera(0) = Button1
        PulsantiTastiera(1) = Button2
        PulsantiTastiera(2) = Button3
        PulsantiTastiera(3) = Button4
        PulsantiTastiera(4) = Button5
        PulsantiTastiera(5) = ButtonParlaSintesi
        PulsantiTastiera(6) = ButtonAvanti
    End Sub

    ''' <summary>
    ''' True after AttivaAvanti and False after DisattivaAvanti; KeyUp reads it to choose how Space
    ''' and Return behave in BiTasto mode.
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
        Set(ByVal Value As TipologiaInput)
            'Imposta il Tipo di input
            m_TipoInput = Value
        End Set
    End Property

    Public Property IntervalloScansione() As Integer
        Get
            Return m_IntervalloScansione
        End Get
        Set(ByVal Value As Integer)
            'Imposta l'intervallo della scansione
            If Value < 1 Or Value > 40 Then
                ' A value outside 1 to 40 only shows a message and keeps the previous interval; no
                ' exception is raised.
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Impostare il tempo di scansione")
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
            'Imposta il colore del Pulsante
            m_ColorePulsante = Value
        End Set
    End Property

    Public Property ColoreScansione() As Color
        Get
            Return m_ColoreScansione
        End Get
        Set(ByVal Value As Color)
            'Imposta il colore della scansione
            m_ColoreScansione = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the five answer buttons are affected; speech and Avanti keep their visibility.
    ''' </summary>
    Public Property PulsantiVisibili() As Boolean
        Get
            Return m_PulsantiVisibili
        End Get
        Set(ByVal Value As Boolean)
            ' Hidden answer buttons are skipped by CasellaADestra and CasellaASinistra, because
            ' both require a button to be both Visible and Enabled.
            m_PulsantiVisibili = Value
            Button1.Visible = m_PulsantiVisibili
            Button2.Visible = m_PulsantiVisibili
            Button3.Visible = m_PulsantiVisibili
            Button4.Visible = m_PulsantiVisibili
            Button5.Visible = m_PulsantiVisibili
        End Set
    End Property

    Public Property UsaSintesiVocale() As Boolean
        Get
            Return m_UsaSintesiVocale
        End Get
        Set(ByVal Value As Boolean)
            m_UsaSintesiVocale = Value
            ' Hiding the speech button also removes index 5 from the keyboard scan, though it
            ' keeps its slot in PulsantiTastiera.
            ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set
    End Property

    ''' <summary>
    ''' Each TestoN setter writes both the field and the matching button's Text; the getter returns
    ''' the field, not the button's current text.
    ''' </summary>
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
    Public Property Testo3() As String
        Get
            Return m_Testo3
        End Get
        Set(ByVal Value As String)
            m_Testo3 = Value
            Button3.Text = m_Testo3
        End Set
    End Property
    Public Property Testo4() As String
        Get
            Return m_Testo4
        End Get
        Set(ByVal Value As String)
            m_Testo4 = Value
            Button4.Text = m_Testo4
        End Set
    End Property
    Public Property Testo5() As String
        Get
            Return m_Testo5
        End Get
        Set(ByVal Value As String)
            m_Testo5 = Value
            Button5.Text = m_Testo5
        End Set
    End Property

    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub

    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub

    ''' <summary>
    ''' Disables indices 0 to 5 and enables only 6. In keyboard modes the following CasellaADestra
    ''' then lands on the forward button: from index 2 it skips 3, 4 and 5, which are disabled, and
    ''' highlights 6, provided 6 is visible.
    ''' </summary>
    Public Sub AttivaAvanti()
        Dim i As Integer
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = False
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True
        If m_TipoInput <> TipologiaInput.Mouse Then
            CasellaADestra()
        End If

    End Sub

    ''' <summary>
    ''' The reverse of AttivaAvanti. Starting from 6, CasellaADestra wraps to 0 and highlights the
    ''' first visible button there; with PulsantiVisibili False, 0 to 4 are skipped and 5 is chosen
    ''' if the speech button is visible.
    ''' </summary>
    Public Sub DisattivaAvanti()
        Dim i As Integer
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = True
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False
        If m_TipoInput <> TipologiaInput.Mouse Then
            CasellaADestra()
        End If

    End Sub

    ''' <summary>
    ''' Fires only while the timer runs, which ImpostaControllo arranges in MonoTasto mode alone.
    ''' </summary>
    Private Sub TimerScansione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub

    Public Sub CasellaADestra()
        'Imposta nuovamente il colore normale del pulsante precedentemente selezionato
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        'Cerca il pulsante successivo da evidenziare, saltando eventuali pulsanti disabilitati
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' The loop body runs at least once, so the highlight always leaves its current button when
        ' another qualifies. With no other enabled and visible button it stops back at Inizio,
        ' even if that one no longer qualifies. Example: from 4, with 5 hidden and 6 disabled, it
        ' tries 5 and 6 and settles on 0.
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato + 1
            ' Wraps from index 6 back to 0.
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
        Loop While (Not (PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible)) And m_PulsanteControlloSelezionato <> Inizio
        'Imposta il colore del pulsante, per indicare quale è attivato
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub

    Public Sub CasellaASinistra()
        'Imposta nuovamente il colore normale del pulsante precedentemente selezionato
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        'Cerca il pulsante precedente da evidenziare, saltando eventuali pulsanti disabilitati
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato - 1
            ' Wraps from index 0 back to 6, mirroring CasellaADestra.
            If m_PulsanteControlloSelezionato < 0 Then
                m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
            End If
        Loop While (Not (PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible)) And m_PulsanteControlloSelezionato <> Inizio
        'Imposta il colore del pulsante, per indicare quale è attivato
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub

    ''' <summary>
    ''' The mouse path raises its fixed index whatever TipoInput is, and does not move or check the
    ''' keyboard highlight.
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

    Private Sub ButtonParlaSintesi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonParlaSintesi.MouseUp
        RaiseEvent ClickSulPulsante(5)
    End Sub

    Private Sub ButtonAvanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAvanti.MouseUp
        RaiseEvent ClickSulPulsante(6)
    End Sub

    ''' <summary>
    ''' Only the five answer buttons receive the font; the speech and forward buttons keep their
    ''' own.
    ''' </summary>
    Public Property FontPulsanti() As Font
        Get
            Return m_FontPulsanti
        End Get
        Set(ByVal Value As Font)
            m_FontPulsanti = Value
            Button1.Font = m_FontPulsanti
            Button2.Font = m_FontPulsanti
            Button3.Font = m_FontPulsanti
            Button4.Font = m_FontPulsanti
            Button5.Font = m_FontPulsanti
        End Set
    End Property

    ''' <summary>
    ''' Holding Space in MonoTasto mode freezes the scan so the highlight cannot move while the key
    ''' is down; KeyUp confirms the highlighted button and restarts the timer.
    ''' </summary>
    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        If m_TipoInput = TipologiaInput.MonoTasto Then
            ' Keys are matched by the lower-cased enum name, Return by its key code.
            If Key.ToString.ToLower = "space" Then
                TimerScansione.Stop()
            End If
        End If
    End Sub

    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible
        ' In Mouse mode keys are ignored entirely; only ClickSulPulsante reports choices.
        If m_TipoInput = TipologiaInput.Mouse Then Exit Sub
        If m_TipoInput = TipologiaInput.BiTasto Then
            'Fa avanzare la scansione del pulsante spaziatrice o Enter
            If AvantiAttivo Then
                If Key = Keys.Return Or Key.ToString.ToLower = "space" Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
            Else
                If Key.ToString.ToLower = "space" Then
                    ' Otherwise Space steps the highlight right and only Return confirms, which
                    ' gives the two-switch mode its separate move and select keys.
                    CasellaADestra()
                End If
                If Key = Keys.Return Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
            End If
        End If
        'Input MonoTasto
        If m_TipoInput = TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower = "space" Then
                'Conferma la selezione del pulsante evidenziato
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                ' Restarting after Stop begins a full interval again, so the next step comes one
                ' whole tick after the confirmation.
                TimerScansione.Start()
            End If
        End If
        'Input con tastiera
        If m_TipoInput = TipologiaInput.Tastiera Then
            ' Left and Right move the highlight both ways here, unlike the other modes, which only
            ' ever move it right.
            If Key.ToString.ToLower = "right" Then
                CasellaADestra()
            End If
            If Key.ToString.ToLower = "left" Then
                CasellaASinistra()
            End If
            If Key = Keys.Return Then
                'Conferma la selezione del pulsante evidenziato
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
            End If
        End If
    End Sub

    Private Sub CtrlCinqueSintesiAvanti_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Assigning Nothing to the WithEvents field also detaches the KeyDown and KeyUp handlers
        ' from the hook object.
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub

End Class
