' Shows five buttons (three text buttons, a speech button and a forward button) that can be worked
' by mouse or, through a keyboard hook, by keys or by automatic scanning. The buttons sit in an
' array in a fixed order, and one integer index marks the highlighted button, which is shown by
' painting its background with the scan color. A mouse release raises ClickSulPulsante with the
' button's array index. Depending on the input mode, a key release either moves the highlight or
' raises PulsanteConfermato with the highlighted index. Properties are meant to be set first, then
' ImpostaControllo applies colors, the highlight and the scan timer.
Option Explicit On
Option Strict On

Imports Microsoft.Win32
Public Class CtrltreLargheSintesiAvanti
    ''' <summary>
    ''' Carries the button's index in PulsantiTastiera (0–2 text, 3 speech, 4 forward); it is raised
    ''' in every input mode, because the MouseUp handlers do not check TipoInput.
    ''' </summary>
    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    ''' <summary>
    ''' Raised from KeyUp in the keyboard modes with the highlighted index, and only when that
    ''' button is both enabled and visible.
    ''' </summary>
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)
    '***************************************************************************************************
    '****************** CLASSE HOOK PER LA TASTIERA ****************************************************
    Private WithEvents MioHookTastiera As New clsHookTastiera
    '***************************************************************************************************
    '***************************************************************************************************
    '****************** GESTIONE DELLA TASTIERA ********************************************************
    Private PulsantiTastiera(4) As Button
    ''' <summary>
    ''' Setting TipoInput only stores the mode; nothing starts or stops the timer or repaints until
    ''' ImpostaControllo runs.
    ''' </summary>
    Private m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    ''' <summary>
    ''' Scan step in quarter seconds: ImpostaControllo multiplies it by 250, so the default 4 gives
    ''' a 1000 ms tick.
    ''' </summary>
    Private m_IntervalloScansione As Integer = 4
    Private m_ColorePulsante As Color = Color.WhiteSmoke
    Private m_ColoreScansione As Color = Color.Red
    ''' <summary>
    ''' The text colors have no public property; ImpostaControllo is the only code that applies them
    ''' to the buttons.
    ''' </summary>
    Private m_ColoreTestoPulsante As Color = Color.Black
    Private m_ColoreTestoScansione As Color = Color.Black
    '***************************************************************************************************
    '***************************************************************************************************
    '****************** GESTIONE DELLA SCANSIONE *******************************************************
    Private m_PulsanteControlloSelezionato As Integer = 0
    '***************************************************************************************************


    Public Enum TipologiaInput As Integer
        Mouse = 0
        Tastiera = 1
        BiTasto = 2
        MonoTasto = 3
    End Enum

    '***************************************************************************************************
    '****************** GESTIONE AVANTI *******************************************************
    Private m_NumeroPulsanteAvanti As Integer = 4
    '***************************************************************************************************

    '***************************************************************************************************
    '****************** GESTIONE DEGLI ELEMENTI SU FORM ************************************************
    Private m_FontPulsanti As Font = New System.Drawing.Font("Verdana", 18.0!, FontStyle.Regular)
    '***************************************************************************************************
    '***************************************************************************************************
    '****************** GESTIONE SINTESI ************************************************
    Private m_UsaSintesiVocale As Boolean = True
    '***************************************************************************************************

    '***************************************************************************************************
    '****************** GESTIONE PULSANTI  *******************************************************
    Private m_Testo1 As String = ""
    Private m_Testo2 As String = ""
    Private m_Testo3 As String = ""
    ''' <summary>
    ''' Covers only the three text buttons; the speech and forward buttons have their own visibility
    ''' rules.
    ''' </summary>
    Private m_PulsantiVisibili As Boolean = True
    '***************************************************************************************************
    '***************************************************************************************************
    '****************** GESTIONE DEI CONTROLLI E DELLE LIBRERIE ****************************************
    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Runs for every child control added, so once the designer has added all the buttons the
        ' array refers to the five button fields that the other methods index into.
        ImpostaMatrici()
    End Sub

    ''' <summary>
    ''' Paints every button with the normal colors, then marks the selected one in the three
    ''' keyboard modes, so Mouse mode shows no highlight. In MonoTasto it sets the tick to
    ''' IntervalloScansione × 250 ms (40 gives 10000 ms) and starts the timer; in the other modes it
    ''' stops the timer.
    ''' </summary>
    Public Sub ImpostaControllo()
        'Chiamare solo dopo aver settato le prorieta
        'IntervalloScansione,ColorePulsante,
        'ColoreScansione


        Dim colonna As Integer
        For colonna = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(colonna).BackColor = m_ColorePulsante
            PulsantiTastiera(colonna).ForeColor = m_ColoreTestoPulsante
        Next
        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto Or m_TipoInput = TipologiaInput.Tastiera Then
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = Me.m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = Me.m_ColoreTestoScansione
        End If
        If m_TipoInput = TipologiaInput.MonoTasto Then
            Me.TimerScansione.Interval = (Me.m_IntervalloScansione * 250)
            Me.AttivaScansioneAutomatica()
        Else
            Me.TimerScansione.Stop()
        End If

    End Sub

    ''' <summary>
    ''' The array order fixes the indexes used by both events and by the scan loops. The forward
    ''' button must stay last, because AttivaAvanti and DisattivaAvanti treat every index up to
    ''' Length-2 as a non-forward button.
    ''' </summary>
    Private Sub ImpostaMatrici()
        PulsantiTastiera(0) = Button1
        PulsantiTastiera(1) = Button2
        PulsantiTastiera(2) = Button3
        PulsantiTastiera(3) = ButtonParlaSintesi
        PulsantiTastiera(4) = ButtonAvanti
    End Sub
    ''' <summary>
    ''' True while the button at m_NumeroPulsanteAvanti is enabled; in BiTasto mode KeyUp uses this
    ''' to let either key confirm.
    ''' </summary>
    Public ReadOnly Property AvantiAttivo() As Boolean
        Get
            Return PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled
        End Get
    End Property
    Public Property TipoInput() As TipologiaInput
        Get
            Return Me.m_TipoInput
        End Get
        Set(ByVal value As TipologiaInput)
            Me.m_TipoInput = value

        End Set
    End Property
    Public Property IntervalloScansione() As Integer
        Get
            Return Me.m_IntervalloScansione
        End Get
        Set(ByVal value As Integer)
            ' A value outside 1–40 shows a message box and keeps the previous value, so setting 0
            ' or 41 leaves the default 4 unchanged; the allowed range gives ticks from 250 ms to
            ' 10 s.
            If value < 1 Or value > 40 Then
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information, "Impostare il tempo di scansione")
            Else
                Me.m_IntervalloScansione = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only stored here; the buttons show the new color at the next ImpostaControllo or highlight
    ''' move.
    ''' </summary>
    Public Property ColorePulsante() As Color
        Get
            Return Me.m_ColorePulsante
        End Get
        Set(ByVal value As Color)
            Me.m_ColorePulsante = value
        End Set
    End Property
    ''' <summary>
    ''' Like ColorePulsante, this takes effect when CasellaADestra, CasellaASinistra or
    ''' ImpostaControllo next paints the highlight.
    ''' </summary>
    Public Property ColoreScansione() As Color
        Get
            Return Me.m_ColoreScansione
        End Get
        Set(ByVal value As Color)
            Me.m_ColoreScansione = value
        End Set
    End Property
    Public Property PulsantiVisibili() As Boolean
        Get
            Return Me.m_PulsantiVisibili
        End Get
        Set(ByVal value As Boolean)
            ' The scan loops skip hidden buttons, so with these hidden the highlight moves only
            ' among the speech and forward buttons.
            m_PulsantiVisibili = value
            Button1.Visible = m_PulsantiVisibili
            Button2.Visible = m_PulsantiVisibili
            Button3.Visible = m_PulsantiVisibili
        End Set
    End Property
    Public Property UsaSintesiVocale() As Boolean
        Get
            Return Me.m_UsaSintesiVocale
        End Get
        Set(ByVal value As Boolean)
            Me.m_UsaSintesiVocale = value
            ' Hiding the speech button takes index 3 out of the scan cycle.
            ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set
    End Property
    Public Property Testo1() As String
        Get
            Return Me.m_Testo1
        End Get
        Set(ByVal value As String)
            Me.m_Testo1 = value
            ' Each text setter writes straight to its button's label, so the change shows at once.
            Me.Button1.Text = m_Testo1
        End Set
    End Property
    Public Property Testo2() As String
        Get
            Return Me.m_Testo2
        End Get
        Set(ByVal value As String)
            Me.m_Testo2 = value
            Button2.Text = m_Testo2
        End Set
    End Property
    Public Property Testo3() As String
        Get
            Return Me.m_Testo3
        End Get
        Set(ByVal value As String)
            Me.m_Testo3 = value
            Me.Button3.Text = m_Testo3
        End Set
    End Property

    ''' <summary>
    ''' Only enables the timer; ImpostaControllo sets the interval before calling this.
    ''' </summary>
    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub
    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables indexes 0–3 and enables the forward button, so it becomes the only selectable one.
    ''' In keyboard modes the following right move lands on it when it is visible: from 1 the loop
    ''' skips 2 and 3 and stops at 4.
    ''' </summary>
    Public Sub AttivaAvanti()
        Dim index As Integer
        For index = 0 To Me.PulsantiTastiera.Length - 2
            Me.PulsantiTastiera(index).Enabled = False
        Next
        Me.PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True
        If Me.m_TipoInput <> TipologiaInput.Mouse Then
            CasellaADestra()

        End If
    End Sub

    ''' <summary>
    ''' Reverses AttivaAvanti: it re-enables 0–3 and disables the forward button, and the right move
    ''' from 4 wraps to 0, or further on if the text buttons are hidden.
    ''' </summary>
    Public Sub DisattivaAvanti()
        Dim index As Integer
        For index = 0 To Me.PulsantiTastiera.Length - 2
            Me.PulsantiTastiera(index).Enabled = True
        Next
        Me.PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False
        If Me.m_TipoInput <> TipologiaInput.Mouse Then
            CasellaADestra()

        End If
    End Sub
    ''' <summary>
    ''' In MonoTasto each tick moves the highlight one selectable step to the right, cycling through
    ''' the buttons until space is pressed.
    ''' </summary>
    Private Sub TimerScansione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub
    ''' <summary>
    ''' Clears the old highlight, then steps right and wraps from 4 to 0. For example, with the
    ''' speech button hidden and the forward button disabled, starting from 2 it skips 3 and 4 and
    ''' stops at 0.
    ''' </summary>
    Public Sub CasellaADestra()
        Me.PulsantiTastiera(Me.m_PulsanteControlloSelezionato).BackColor = Me.m_ColorePulsante
        ' The loop stops on a button that is both enabled and visible. If text buttons, the
        ' speech button and Avanti are all hidden or disabled at once, it stops back on the
        ' button it started from.
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' In VB And binds tighter than Or, so the exit test reads as (enabled and visible) or back
        ' at the start; all operands are evaluated.
        Do
            Me.m_PulsanteControlloSelezionato += 1
            If Me.m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                Me.m_PulsanteControlloSelezionato = 0
            End If

        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True And Me.PulsantiTastiera(m_PulsanteControlloSelezionato).Visible = True Or m_PulsanteControlloSelezionato = Inizio
        Me.PulsantiTastiera(Me.m_PulsanteControlloSelezionato).BackColor = Me.m_ColoreScansione
    End Sub

    ''' <summary>
    ''' Mirror of CasellaADestra, wrapping from 0 to 4. Starting from 0 with the forward button
    ''' disabled, it skips 4 and stops at 3 if the speech button is visible.
    ''' </summary>
    Public Sub CasellaASinistra()
        Me.PulsantiTastiera(Me.m_PulsanteControlloSelezionato).BackColor = Me.m_ColorePulsante
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            Me.m_PulsanteControlloSelezionato -= 1
            If Me.m_PulsanteControlloSelezionato < 0 Then
                Me.m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
            End If

        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible = True Or m_PulsanteControlloSelezionato = Inizio
        Me.PulsantiTastiera(Me.m_PulsanteControlloSelezionato).BackColor = Me.m_ColoreScansione
    End Sub

    ''' <summary>
    ''' Each handler raises the fixed index that ImpostaMatrici gave its button.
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
    ''' <summary>
    ''' Applies only to the three text buttons; the speech and forward buttons keep their own fonts.
    ''' </summary>
    Public Property FontPulsanti() As Font
        Get
            Return Me.m_FontPulsanti
        End Get
        Set(ByVal value As Font)
            Me.m_FontPulsanti = value
            Me.Button1.Font = m_FontPulsanti
            Button2.Font = m_FontPulsanti
            Button3.Font = m_FontPulsanti
        End Set
    End Property
    ''' <summary>
    ''' Acts only in MonoTasto: pressing space stops the timer so the highlight holds still while
    ''' the key is down, and KeyUp restarts it. Keys are matched by the name of the Keys value.
    ''' </summary>
    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        If Me.m_TipoInput <> TipologiaInput.MonoTasto Then Exit Sub
        If Key.ToString.ToLower() = "space" Then
            Me.TimerScansione.Stop()
        End If
    End Sub
    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible
        '***************************************************************************************************
        '******************** GESTIONE INPUT DA TASTIERA ***************************************************
        '***************************************************************************************************

        If Me.m_TipoInput = TipologiaInput.Mouse Then Exit Sub
        ' When the forward button is active, Return and space both confirm; after AttivaAvanti the
        ' highlight normally sits on the forward button. Otherwise space steps right and Return
        ' confirms.
        If Me.m_TipoInput = TipologiaInput.BiTasto Then
            If AvantiAttivo Then
                If Key = Keys.Return Or Key.ToString.ToLower = "space" Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
                Exit Sub
            Else
                If Key.ToString.ToLower = "space" Then
                    CasellaADestra()
                End If


                If Key = Keys.Return Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
            End If

        End If

        ' Releasing space confirms the highlighted button and restarts the timer stopped in
        ' KeyDown; the restart happens even when nothing was confirmable.
        If Me.m_TipoInput = TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower() = "space" Then
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                TimerScansione.Start()
            End If

        End If

        ' The arrows move the highlight either way and Return confirms. As in the other modes,
        ' these actions fire on key release, not on key press.
        If Me.m_TipoInput = TipologiaInput.Tastiera Then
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
    Private Sub CtrltreLargheSintesiAvanti_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Runs when the control is disposed, so the hook's Rilascia is called before the reference
        ' is dropped.
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub

End Class
