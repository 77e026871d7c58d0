' Shows eight buttons (six text buttons, ButtonParlaSintesi and ButtonAvanti) and lets the user
' pick one by mouse or by keys that arrive through a keyboard hook object. Keys move a highlighted
' index over buttons that are enabled and visible. Mouse-up on a button raises ClickSulPulsante
' with its index 0 to 7, and a confirming key raises PulsanteConfermato with the highlighted
' index. The button array is filled when child controls are added, so it must be in place before
' ImpostaControllo, the movement methods or the key handlers run. Input type, colors and scan
' interval take effect only when ImpostaControllo is called again.
Option Explicit On
Public Class CtrlSeiSintesiAvanti

    ''' <summary>
    ''' Mouse ignores hooked keys. Tastiera moves with Left/Right and confirms with Return. BiTasto
    ''' steps right with Space and confirms with Return. MonoTasto steps on a timer and confirms
    ''' with Space.
    ''' </summary>
    Public Enum TipologiaInput
        Mouse = 0
        Tastiera = 1
        BiTasto = 2
        MonoTasto = 3
    End Enum

    ''' <summary>
    ''' Its KeyDown and KeyUp events drive every non-mouse mode.
    ''' </summary>
    Private WithEvents MioHookTastiera As New clsHookTastiera


#Region "Gestione Tastiera"

    '6 pulsanti + 2 controlli
    Private PulsantiTastiera(7) As Button
    Private m_TipoInput As TipologiaInput = CtrlSeiSintesiAvanti.TipologiaInput.BiTasto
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
    ''' Array index of the highlighted button. It starts at 0, and ImpostaControllo paints that slot
    ''' without checking whether it is enabled or visible.
    ''' </summary>
    Private m_PulsanteControlloSelezionato As Integer = 0
    ''' <summary>
    ''' AttivaAvanti and DisattivaAvanti treat this as the last slot, because their loops stop one
    ''' index before the end.
    ''' </summary>
    Private m_NumeroPulsanteAvanti As Integer = 7
    Private m_FontPulsanti As New Font("Verdana", 18, FontStyle.Regular)

    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)

    ''' <summary>
    ''' Each added child reruns the fill, which writes the same eight references every time.
    ''' </summary>
    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ImpostaMatrici()
    End Sub

    ''' <summary>
    ''' Resets every button to the base colors, then repaints the current index with the scan
    ''' colors. It also starts or stops the timer according to the input type.
    ''' </summary>
    Public Sub ImpostaControllo()
        For i = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(i).BackColor = m_ColorePulsante
            PulsantiTastiera(i).ForeColor = m_ColoreTestoPulsante
        Next
        If m_TipoInput = CtrlSeiSintesiAvanti.TipologiaInput.BiTasto Or _
        m_TipoInput = CtrlSeiSintesiAvanti.TipologiaInput.MonoTasto Or _
        m_TipoInput = CtrlSeiSintesiAvanti.TipologiaInput.Tastiera Then
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If
        If m_TipoInput = CtrlSeiSintesiAvanti.TipologiaInput.MonoTasto Then
            ' The interval is read only here: with IntervalloScansione 6 it becomes 1500 ms, and a
            ' later change needs another call to apply.
            TimerScansione.Interval = m_IntervalloScansione * 250
            AttivaScansioneAutomatica()
        Else
            ' Stopping the timer keeps the highlight still in the modes that move it by keys.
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
        PulsantiTastiera(6) = ButtonParlaSintesi
        PulsantiTastiera(7) = ButtonAvanti
    End Sub


#Region "PROPRIETA'"

    ''' <summary>
    ''' KeyUp reads this to decide whether Space confirms or advances in BiTasto mode.
    ''' </summary>
    ReadOnly Property AvantiAttivo() As Boolean
        Get
            AvantiAttivo = PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled
        End Get
    End Property

    Property TipoInput() As TipologiaInput
        Get
            TipoInput = m_TipoInput
        End Get
        Set(ByVal Value As TipologiaInput)
            ' Only stores the value; colors and the timer follow the new mode after
            ' ImpostaControllo.
            m_TipoInput = Value
        End Set
    End Property

    Property IntervalloScansione() As Integer
        Get
            IntervalloScansione = m_IntervalloScansione
        End Get
        Set(ByVal Value As Integer)
            ' A rejected value leaves the previous one in place after the message box. The range 1
            ' to 40 gives 250 ms to 10 s.
            If Value < 1 Or Value > 40 Then
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information, "Impostare il tempo di scansione")
            Else
                m_IntervalloScansione = Value
            End If
        End Set
    End Property

    Property ColorePulsante() As Color
        Get
            ColorePulsante = m_ColorePulsante
        End Get
        Set(ByVal Value As Color)
            m_ColorePulsante = Value
        End Set
    End Property

    Property ColoreScansione() As Color
        Get
            ColoreScansione = m_ColoreScansione
        End Get
        Set(ByVal Value As Color)
            m_ColoreScansione = Value
        End Set
    End Property

    Private m_PulsantiVisibili As Boolean = True
    Property PulsantiVisibili() As Boolean
        Get
            PulsantiVisibili = m_PulsantiVisibili
        End Get
        Set(ByVal Value As Boolean)
            ' Only Button1 to Button3 change; a hidden button is skipped by both scan directions.
            m_PulsantiVisibili = Value
            Button1.Visible = m_PulsantiVisibili
            Button2.Visible = m_PulsantiVisibili
            Button3.Visible = m_PulsantiVisibili
        End Set
    End Property

    Private m_UsaSintesiVocale As Boolean = True
    Property UsaSintesiVocale() As Boolean
        Get
            UsaSintesiVocale = m_UsaSintesiVocale
        End Get
        Set(ByVal Value As Boolean)
            m_UsaSintesiVocale = Value
            ' Hiding index 6 removes it from scanning, since the movement loops require Visible.
            ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set
    End Property

#Region "TESTO"

    Private m_Testo1 As String = ""
    Property Testo1() As String
        Get
            Testo1 = m_Testo1
        End Get
        Set(ByVal Value As String)
            ' The text is kept in the field and written to the button at once.
            m_Testo1 = Value
            Button1.Text = m_Testo1
        End Set
    End Property

    Private m_Testo2 As String = ""
    Property Testo2() As String
        Get
            Testo2 = m_Testo2
        End Get
        Set(ByVal Value As String)
            m_Testo2 = Value
            Button2.Text = m_Testo2
        End Set
    End Property

    Private m_Testo3 As String = ""
    Property Testo3() As String
        Get
            Testo3 = m_Testo3
        End Get
        Set(ByVal Value As String)
            m_Testo3 = Value
            Button3.Text = m_Testo3
        End Set
    End Property

    Private m_Testo4 As String = ""
    Property Testo4() As String
        Get
            Testo4 = m_Testo4
        End Get
        Set(ByVal Value As String)
            m_Testo4 = Value
            Button4.Text = m_Testo4
        End Set
    End Property

    Private m_Testo5 As String = ""
    Property Testo5() As String
        Get
            Testo5 = m_Testo5
        End Get
        Set(ByVal Value As String)
            m_Testo5 = Value
            Button5.Text = m_Testo5
        End Set
    End Property

    Private m_Testo6 As String = ""
    Property Testo6() As String
        Get
            Testo6 = m_Testo6
        End Get
        Set(ByVal Value As String)
            m_Testo6 = Value
            Button6.Text = m_Testo6
        End Set
    End Property

#End Region

#End Region

    Public Sub AttivaScansioneAutomatica()
        ' Setting Enabled is the same as starting the timer; the interval comes from the last
        ' ImpostaControllo.
        TimerScansione.Enabled = True
    End Sub

    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub

    ''' <summary>
    ''' Disables slots 0 to 6 and enables ButtonAvanti. In any non-mouse mode it then moves the
    ''' highlight right, which lands on slot 7 when that button is visible. For example, from 2 the
    ''' search tries 3 to 6 and stops at 7.
    ''' </summary>
    Public Sub AttivaAvanti()
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = False
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True
        If m_TipoInput <> CtrlSeiSintesiAvanti.TipologiaInput.Mouse Then CasellaADestra()
    End Sub

    ''' <summary>
    ''' Reverses AttivaAvanti. Moving right from slot 7 wraps to 0, or to 3 when PulsantiVisibili
    ''' has hidden Button1 to Button3.
    ''' </summary>
    Public Sub DisattivaAvanti()
        For i = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(i).Enabled = True
        Next
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False
        If m_TipoInput <> CtrlSeiSintesiAvanti.TipologiaInput.Mouse Then CasellaADestra()
    End Sub

    Private Sub TimerScansione_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub

    ''' <summary>
    ''' The search wraps from 7 to 0 and stops on a button that is enabled and visible, or, when
    ''' there is none, back on the one it started from.
    ''' </summary>
    Public Sub CasellaADestra()
        ' Only BackColor is restored; the text color set by ImpostaControllo stays as it was.
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' The exit test groups as (Enabled And Visible) Or back at Inizio, because And binds
        ' tighter than Or. From 5, with ButtonParlaSintesi hidden and ButtonAvanti disabled, it
        ' passes 6 and 7 and stops at 0 when Button1 is shown and enabled.
        Do
            m_PulsanteControlloSelezionato = m_PulsanteControlloSelezionato + 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
        Loop Until PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled = True And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible = True Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub

    ''' <summary>
    ''' Mirror of CasellaADestra that wraps from 0 to 7. From 3, with Button1 to Button3 hidden, it
    ''' passes 2, 1 and 0 and then tries 7.
    ''' </summary>
    Public Sub CasellaASinistra()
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

#Region "MOUSE"
    ''' <summary>
    ''' Each mouse-up handler raises its button's array index, whatever the input type or highlight.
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

    Private Sub ButtonParlaSintesi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonParlaSintesi.MouseUp
        RaiseEvent ClickSulPulsante(6)
    End Sub

    Private Sub ButtonAvanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAvanti.MouseUp
        RaiseEvent ClickSulPulsante(7)
    End Sub


#End Region

#Region "FONT"

    Property FontPulsanti() As Font
        Get
            FontPulsanti = m_FontPulsanti
        End Get
        Set(ByVal Value As Font)
            ' The font goes to Button1 to Button6 only; ButtonParlaSintesi and ButtonAvanti keep
            ' their own.
            m_FontPulsanti = Value
            Button1.Font = m_FontPulsanti
            Button2.Font = m_FontPulsanti
            Button3.Font = m_FontPulsanti
            Button4.Font = m_FontPulsanti
            Button5.Font = m_FontPulsanti
            Button6.Font = m_FontPulsanti
        End Set
    End Property

#End Region

#Region "HOOK TASTIERA"

    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        ' In MonoTasto mode, pressing Space stops the timer, so the highlight holds still until
        ' the key is released.
        If m_TipoInput = CtrlSeiSintesiAvanti.TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower = "space" Then
                TimerScansione.Stop()
            End If
        End If
    End Sub

    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible
        ' In Mouse mode hooked keys do nothing, including Return and Space.
        If m_TipoInput = CtrlSeiSintesiAvanti.TipologiaInput.Mouse Then Exit Sub
        If m_TipoInput = CtrlSeiSintesiAvanti.TipologiaInput.BiTasto Then
            ' While ButtonAvanti is enabled, both Return and Space confirm the highlight. After
            ' AttivaAvanti that highlight is usually ButtonAvanti.
            If AvantiAttivo Then
                If Key = Keys.Return Or Key.ToString.ToLower = "space" Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
            Else
                ' Otherwise Space steps right and only Return confirms.
                If Key.ToString.ToLower = "space" Then CasellaADestra()
                If Key = Keys.Return Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                End If
            End If
        End If
        If m_TipoInput = CtrlSeiSintesiAvanti.TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower = "space" Then
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                ' Restarting after the Stop in KeyDown begins a full interval, so the next step
                ' comes one interval after the key is released.
                TimerScansione.Start()
            End If
        End If
        If m_TipoInput = CtrlSeiSintesiAvanti.TipologiaInput.Tastiera Then
            ' The key name is compared in lower case, so Keys.Right and Keys.Left match here.
            If Key.ToString.ToLower = "right" Then CasellaADestra()
            If Key.ToString.ToLower = "left" Then CasellaASinistra()
            If Key = Keys.Return Then
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
            End If
        End If
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Hands cleanup to the hook's Rilascia before dropping the reference, so no hooked key event
    ''' reaches this control once it is disposed.
    ''' </summary>
    Private Sub CtrlSeiSintesiAvanti_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub

End Class
