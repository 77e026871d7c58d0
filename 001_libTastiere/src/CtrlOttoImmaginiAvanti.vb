' Presents ten buttons (eight configurable picture buttons in slots 0–7, ButtonParlaSintesi in
' slot 8 and ButtonAvanti in slot 9) and reports a choice either as ClickSulPulsante on mouse
' release or as PulsanteConfermato from keys reported by clsHookTastiera. ImpostaMatrici fills
' PulsantiTastiera when child controls are added, and every member that touches a button goes
' through that array. In the non-mouse modes m_PulsanteControlloSelezionato marks one highlighted
' button. CasellaADestra and CasellaASinistra move it over enabled, visible buttons, driven by
' arrow keys, the space bar or TimerScansione, and releasing a key confirms it. Most setters only
' store values, so ImpostaControllo must run afterwards to repaint, place the highlight and start
' or stop the timer.
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports libTastiere.clsHookTastiera
Public Class CtrlOttoImmaginiAvanti
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised on mouse release with the button's slot: 0–7 for picture buttons, 8 for
    ''' ButtonParlaSintesi and 9 for ButtonAvanti. It is raised before a picture button disables
    ''' itself.
    ''' </summary>
    Public Event ClickSulPulsante(ByVal PulsantePremuto As Integer)
    ''' <summary>
    ''' Raised only from the key handlers, carrying the highlighted slot, and only when that button
    ''' is enabled and visible.
    ''' </summary>
    Public Event PulsanteConfermato(ByVal PulsanteControlloSelezionato As Integer)

    ''' <summary>
    ''' Mouse ignores keys. Tastiera moves with Left and Right and confirms with Return. BiTasto
    ''' advances with Space and confirms with Return. MonoTasto advances on each TimerScansione tick
    ''' and confirms when Space is released.
    ''' </summary>
    Public Enum TipologiaInput
        Mouse = 0
        Tastiera = 1
        BiTasto = 2
        MonoTasto = 3
    End Enum
    ''' <summary>
    ''' WithEvents ties KeyDown and KeyUp to the handlers below; the hook is released and cleared on
    ''' Disposed.
    ''' </summary>
    Private WithEvents MioHookTastiera As New clsHookTastiera
    ''' <summary>
    ''' Ten slots filled by ImpostaMatrici; they hold Nothing until then.
    ''' </summary>
    Private PulsantiTastiera(9) As Button
    Private m_TipoInput As TipologiaInput = TipologiaInput.BiTasto
    ''' <summary>
    ''' Counted in quarters of a second: the default 4 becomes a 1000 ms timer interval in
    ''' ImpostaControllo.
    ''' </summary>
    Private m_IntervalloScansione As Integer = 4
    Private m_ColorePulsante As Color = WhiteSmoke
    Private m_ColoreScansione As Color = Red
    Private m_ColoreTestoPulsante As Color = Black
    Private m_ColoreTestoScansione As Color = Black
    ''' <summary>
    ''' Slot 0–9 of the highlighted button, shared by scanning, drawing and confirmation.
    ''' </summary>
    Private m_PulsanteControlloSelezionato As Integer = 0
    ''' <summary>
    ''' Must match the slot ButtonAvanti takes in ImpostaMatrici. AttivaAvanti and DisattivaAvanti
    ''' also treat it as the last slot, since their loops stop at Length - 2.
    ''' </summary>
    Private m_NumeroPulsanteAvanti As Integer = 9
    Private m_UsaSintesiVocale As Boolean = True
    ''' <summary>
    ''' These per-button arrays have eight entries, so the indexed properties below accept slots 0–7
    ''' only; 8 or 9 throws IndexOutOfRangeException.
    ''' </summary>
    Private m_Testo(7) As String
    Private m_NomeImmagine(7) As String
    Private m_Colore(7) As Color
    Private m_PulsantiVisibili(7) As Boolean
    Private m_PulsantiEnabled(7) As Boolean
    Private m_DisabilitaPulsantiAlClic As Boolean = True

    ''' <summary>
    ''' Runs once for each child control added. A later Controls.Add therefore resets every
    ''' visibility flag to True and every stored colour to Transparent, without touching the buttons
    ''' themselves.
    ''' </summary>
    Private Sub Tastiera_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ImpostaMatrici()
    End Sub

    ''' <summary>
    ''' Paints plain colours on all ten buttons, then the scan colours on the highlighted one, then
    ''' sets up the timer. Call it after changing TipoInput, colours or IntervalloScansione, because
    ''' their setters don't repaint. It overwrites any colour set through Colore.
    ''' </summary>
    Public Sub ImpostaControllo()
        For indice = 0 To PulsantiTastiera.Length - 1
            PulsantiTastiera(indice).BackColor = m_ColorePulsante
            PulsantiTastiera(indice).ForeColor = m_ColoreTestoPulsante
        Next indice
        ' Equivalent to any mode but Mouse.
        If m_TipoInput = TipologiaInput.BiTasto Or m_TipoInput = TipologiaInput.MonoTasto Or m_TipoInput = TipologiaInput.Tastiera Then
            PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
            PulsantiTastiera(m_PulsanteControlloSelezionato).ForeColor = m_ColoreTestoScansione
        End If
        If m_TipoInput = TipologiaInput.MonoTasto Then
            ' Converts quarters of a second to milliseconds: 1 gives 250 ms and 40 gives 10000 ms.
            TimerScansione.Interval = m_IntervalloScansione * 250
            AttivaScansioneAutomatica()
        Else
            ' Every other mode stops scanning, so leaving MonoTasto also needs a call here.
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
        PulsantiTastiera(8) = ButtonParlaSintesi
        PulsantiTastiera(9) = ButtonAvanti
        ' Only the eight picture buttons get flags and colours; slots 8 and 9 are driven by
        ' UsaSintesiVocale and by AttivaAvanti/DisattivaAvanti.
        For indice As Integer = 0 To 7
            m_PulsantiVisibili(indice) = True
            m_Colore(indice) = Transparent
        Next indice
    End Sub

    ''' <summary>
    ''' Restituisce True se il pulsante Avanti è attivo
    ''' </summary>
    Public ReadOnly Property AvantiAttivo() As Boolean
        Get
            Return (PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled)
        End Get
    End Property

    ''' <summary>
    ''' Restituisce o imposta la tipologia di input della tastiera
    ''' </summary>
    Public Property TipoInput() As TipologiaInput
        Get
            Return m_TipoInput
        End Get
        Set(ByVal Value As TipologiaInput)
            m_TipoInput = Value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce o imposta l'intervallo di scansione in quarti di secondo
    ''' </summary>
    Public Property IntervalloScansione() As Integer
        Get
            Return m_IntervalloScansione
        End Get
        Set(ByVal Value As Integer)
            ' An out-of-range value shows a message and leaves the old value in place. A valid
            ' value takes effect only at the next ImpostaControllo.
            If Value < 1 Or Value > 40 Then
                MsgBox("Inserire un numero da 1 a 40", MsgBoxStyle.Information, "Impostare il tempo di scansione")
            Else
                m_IntervalloScansione = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Restituisce o imposta il colore dei pulsanti
    ''' </summary>
    Public Property ColorePulsante() As Color
        Get
            Return m_ColorePulsante
        End Get
        Set(ByVal Value As Color)
            m_ColorePulsante = Value
        End Set
    End Property

    ''' <summary>
    ''' Restituisce o imposta il colore da assumere nella fase di scansione
    ''' </summary>
    Public Property ColoreScansione() As Color
        Get
            Return m_ColoreScansione
        End Get
        Set(ByVal Value As Color)
            m_ColoreScansione = Value
        End Set
    End Property

    ''' <summary>
    ''' Imposta o restituisce la visibilità del pulsante numero NumTmp
    ''' </summary>
    Default Public Property PulsantiVisibili(ByVal NumTmp As Integer) As Boolean
        Get
            Return (m_PulsantiVisibili(NumTmp))
        End Get
        Set(ByVal Value As Boolean)
            ' Hiding a button also removes it from scanning, because both moves skip invisible
            ' slots.
            m_PulsantiVisibili(NumTmp) = Value
            PulsantiTastiera(NumTmp).Visible = m_PulsantiVisibili(NumTmp)
        End Set
    End Property

    Public Property UsaSintesiVocale() As Boolean
        Get
            Return (m_UsaSintesiVocale)
        End Get
        Set(ByVal Value As Boolean)
            m_UsaSintesiVocale = Value
            ' When hidden, slot 8 is skipped by scanning and can't be confirmed.
            ButtonParlaSintesi.Visible = m_UsaSintesiVocale
        End Set
    End Property

    ''' <summary>
    ''' Imposta o restituisce se i pulsanti debbano essere automaticamente
    ''' disabilitati al clic
    ''' </summary>
    Public Property DisabilitaPulsantiAlClic() As Boolean
        Get
            Return m_DisabilitaPulsantiAlClic
        End Get
        Set(ByVal Value As Boolean)
            m_DisabilitaPulsantiAlClic = Value
        End Set
    End Property

    Public WriteOnly Property NomeImmagine(ByVal NumTmp As Integer) As String
        Set(ByVal Value As String)
            m_NomeImmagine(NumTmp) = Value
            ' The name is stored before loading. If the file is missing or not an image, FromFile
            ' throws, and the old image stays with the new name. Else the old one is disposed,
            ' which lets go of its file.
            Dim Precedente As Image = PulsantiTastiera(NumTmp).Image
            PulsantiTastiera(NumTmp).Image = Image.FromFile(m_NomeImmagine(NumTmp))
            If Precedente IsNot Nothing Then Precedente.Dispose()
        End Set
    End Property
    Public WriteOnly Property Testo(ByVal NumTmp As Integer) As String
        Set(ByVal Value As String)
            ' The text is applied at once; only slots 0–7 are accepted.
            m_Testo(NumTmp) = Value
            PulsantiTastiera(NumTmp).Text = m_Testo(NumTmp)
        End Set
    End Property
    Public WriteOnly Property Colore(ByVal NumTmp As Integer) As Color
        Set(ByVal Value As Color)
            ' The colour lasts only until ImpostaControllo repaints or the highlight leaves this
            ' button, since both paint m_ColorePulsante.
            m_Colore(NumTmp) = Value
            PulsantiTastiera(NumTmp).BackColor = m_Colore(NumTmp)
        End Set
    End Property
    ''' <summary>
    ''' Only enables the timer; its interval is set in ImpostaControllo. Each tick then moves the
    ''' highlight one usable slot to the right.
    ''' </summary>
    Public Sub AttivaScansioneAutomatica()
        TimerScansione.Enabled = True
    End Sub
    Public Sub DisattivaScansioneAutomatica()
        TimerScansione.Enabled = False
    End Sub

    Public Sub AttivaAvanti()
        ' Length - 2 is 8, so slots 0–8 are disabled and only slot 9 stays usable. The move that
        ' follows lands on Avanti: from slot 3 it passes 4–8 to reach 9, and from 9 it loops back
        ' to 9.
        For indice As Integer = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(indice).Enabled = False
        Next indice
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = True
        If m_TipoInput <> TipologiaInput.Mouse Then CasellaADestra()
    End Sub
    Public Sub DisattivaAvanti()
        ' Re-enables slots 0–8, including those disabled by earlier clicks; hidden ones are still
        ' skipped. The move that follows leaves 9 for the next usable slot, such as 0 when slot 0
        ' is visible.
        For indice As Integer = 0 To PulsantiTastiera.Length - 2
            PulsantiTastiera(indice).Enabled = True
        Next indice
        PulsantiTastiera(m_NumeroPulsanteAvanti).Enabled = False
        If m_TipoInput <> TipologiaInput.Mouse Then CasellaADestra()
    End Sub
    Private Sub TimerScansione_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerScansione.Tick
        CasellaADestra()
    End Sub
    Public Sub CasellaADestra()
        ' Only BackColor follows the highlight; ForeColor keeps what ImpostaControllo set.
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        ' The search wraps from 9 to 0 and stops on a button that is both enabled and visible,
        ' or, when there is none, back on the one it started from.
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        ' For example, from 7 with slot 8 hidden and slot 9 disabled, the loop tests 8 and 9 and
        ' stops at 0 if slot 0 is usable.
        Do
            m_PulsanteControlloSelezionato += 1
            If m_PulsanteControlloSelezionato > PulsantiTastiera.Length - 1 Then
                m_PulsanteControlloSelezionato = 0
            End If
        Loop Until (PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible) Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub
    ''' <summary>
    ''' Mirrors CasellaADestra: it steps down, wraps from 0 to 9, and stops on an enabled, visible
    ''' slot or back on the starting one.
    ''' </summary>
    Public Sub CasellaASinistra()
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColorePulsante
        Dim Inizio As Integer = m_PulsanteControlloSelezionato
        Do
            m_PulsanteControlloSelezionato -= 1
            If m_PulsanteControlloSelezionato < 0 Then
                m_PulsanteControlloSelezionato = PulsantiTastiera.Length - 1
            End If
        Loop Until (PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible) Or m_PulsanteControlloSelezionato = Inizio
        PulsantiTastiera(m_PulsanteControlloSelezionato).BackColor = m_ColoreScansione
    End Sub

    Private Sub MioHookTastiera_KeyDown(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyDown
        ' In MonoTasto, holding Space stops the scan so the highlight stays put while the key is
        ' down; KeyUp restarts the timer.
        If m_TipoInput <> TipologiaInput.MonoTasto Then Exit Sub
        ' Keys.Space's name in lower case is "space", so this is a test for Keys.Space.
        If Key.ToString.ToLower = "space" Then
            TimerScansione.Stop()
        End If
    End Sub
    Private Sub MioHookTastiera_KeyUp(ByVal Key As System.Windows.Forms.Keys) Handles MioHookTastiera.KeyUp
        ' Only a button that is enabled and visible is confirmed: with none such, the highlight
        ' rests on one that is not.
        Dim Confermabile As Boolean = PulsantiTastiera(m_PulsanteControlloSelezionato).Enabled And PulsantiTastiera(m_PulsanteControlloSelezionato).Visible
        ' Mouse mode ignores every key.
        If m_TipoInput = TipologiaInput.Mouse Then Exit Sub
        If m_TipoInput = TipologiaInput.BiTasto Then
            ' With Avanti active every other slot is disabled, so either key confirms. The event
            ' carries the highlighted slot, which is 9 after AttivaAvanti.
            If AvantiAttivo Then
                If Key = Keys.Return Or Key.ToString.ToLower = "space" Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                    Return
                End If
            Else
                ' Here Space only advances and Return confirms the highlighted slot.
                If Key.ToString.ToLower = "space" Then
                    CasellaADestra()
                End If
                If Key = Keys.Return Then
                    If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                    Exit Sub
                End If
            End If
        End If
        If m_TipoInput = TipologiaInput.MonoTasto Then
            If Key.ToString.ToLower = "space" Then
                ' Space release confirms and then restarts the timer whether or not a confirmation
                ' was raised, so scanning resumes from the same slot.
                If Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
                TimerScansione.Start()
            End If
        End If
        If m_TipoInput = TipologiaInput.Tastiera Then
            ' The names "right" and "left" match Keys.Right and Keys.Left.
            If Key.ToString.ToLower = "right" Then CasellaADestra()
            If Key.ToString.ToLower = "left" Then CasellaASinistra()
            If (Key = Keys.Return) And Confermabile Then RaiseEvent PulsanteConfermato(m_PulsanteControlloSelezionato)
        End If
    End Sub

    Private Sub CtrlOttoImmaginiAvanti_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' The hook is released first. Setting the WithEvents field to Nothing then detaches
        ' KeyDown and KeyUp from it.
        MioHookTastiera.Rilascia()
        MioHookTastiera = Nothing
    End Sub
    ''' <summary>
    ''' Each picture button reports its slot on release. When DisabilitaPulsantiAlClic is set, it
    ''' disables itself through late binding on sender, which also drops it from scanning.
    ''' </summary>
    Private Sub Button1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseUp
        RaiseEvent ClickSulPulsante(0)
        If m_DisabilitaPulsantiAlClic Then sender.enabled = False
    End Sub
    Private Sub Button2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseUp
        RaiseEvent ClickSulPulsante(1)
        If m_DisabilitaPulsantiAlClic Then sender.enabled = False
    End Sub
    Private Sub Button3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseUp
        RaiseEvent ClickSulPulsante(2)
        If m_DisabilitaPulsantiAlClic Then sender.enabled = False
    End Sub
    Private Sub Button4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseUp
        RaiseEvent ClickSulPulsante(3)
        If m_DisabilitaPulsantiAlClic Then sender.enabled = False
    End Sub
    Private Sub Button5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseUp
        RaiseEvent ClickSulPulsante(4)
        If m_DisabilitaPulsantiAlClic Then sender.enabled = False
    End Sub
    Private Sub Button6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button6.MouseUp
        RaiseEvent ClickSulPulsante(5)
        If m_DisabilitaPulsantiAlClic Then sender.enabled = False
    End Sub
    Private Sub Button7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button7.MouseUp
        RaiseEvent ClickSulPulsante(6)
        If m_DisabilitaPulsantiAlClic Then sender.enabled = False
    End Sub
    Private Sub Button8_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button8.MouseUp
        RaiseEvent ClickSulPulsante(7)
        If m_DisabilitaPulsantiAlClic Then sender.enabled = False
    End Sub

    ''' <summary>
    ''' Slots 8 and 9 report clicks but are never disabled by a click.
    ''' </summary>
    Private Sub ButtonParlaSintesi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonParlaSintesi.MouseUp
        RaiseEvent ClickSulPulsante(8)
    End Sub

    Private Sub ButtonAvanti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonAvanti.MouseUp
        RaiseEvent ClickSulPulsante(9)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
