<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's body on a new STA thread, as the program's own interface thread: the forms'
''' default instances (My.Forms) are per thread, so each test starts from fresh forms.
''' </summary>
Public Module Interfaccia

    Public Sub SuThreadInterfaccia(ByVal Corpo As Action)
        Dim Errore As Exception = Nothing
        Dim Filo As New Threading.Thread(Sub()
                                             Try
                                                 Corpo()
                                             Catch ex As Exception
                                                 Errore = ex
                                             Finally
                                                 For Each Aperta As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                     Aperta.Dispose()
                                                 Next
                                             End Try
                                         End Sub)
        Filo.SetApartmentState(Threading.ApartmentState.STA)
        Filo.IsBackground = True
        Filo.Start()
        Assert.True(Filo.Join(120000), "The interface thread hung for two minutes.")
        If Errore IsNot Nothing Then Throw New Exception(Errore.ToString, Errore)
    End Sub

    ''' <summary>Lets the form process its pending messages (Shown, paint, timers) for a while.</summary>
    Public Sub Attendi(Optional ByVal Millisecondi As Integer = 300)
        Dim Fine As Date = Now.AddMilliseconds(Millisecondi)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < Fine
    End Sub

    ''' <summary>Sends a key to the application as the message filters receive it.</summary>
    Public Sub PremiTasto(ByVal Destinatario As Control, ByVal Tasto As Keys)
        MezzoTasto(Destinatario, Tasto, &H100)
        MezzoTasto(Destinatario, Tasto, &H101)
    End Sub

    ''' <summary>Sends only the key's WM_KEYDOWN or WM_KEYUP to the message filters, as a held switch gives them.</summary>
    Public Sub MezzoTasto(ByVal Destinatario As Control, ByVal Tasto As Keys, ByVal Messaggio As Integer)
        Dim m As Message = Message.Create(Destinatario.Handle, Messaggio, New IntPtr(Tasto), IntPtr.Zero)
        Dim Filtri = GetType(Application).GetField("message_filters", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        For Each Filtro As IMessageFilter In CType(Filtri.GetValue(Nothing), IEnumerable).Cast(Of IMessageFilter).ToList()
            Filtro.PreFilterMessage(m)
        Next
    End Sub

    ''' <summary>A mouse click on the named button, which the keyboard controls answer on MouseUp.</summary>
    Public Sub Clicca(ByVal Contenitore As Control, ByVal Nome As String)
        Dim Pulsante As Control = Contenitore.Controls.Find(Nome, True).First()
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Pulsante, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>Types in the text box and releases Enter on it, as the forms' KeyUp handlers receive it.</summary>
    Public Sub Scrivi(ByVal Casella As TextBox, ByVal Testo As String)
        Casella.Text = Testo
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Casella, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>The answer of the shown item: field Campo of the line of testi\Elenco.txt whose field 1 is the item.</summary>
    Public Function Risposta(ByVal Elenco As String, ByVal Voce As String, Optional ByVal Campo As Integer = 2) As String
        Dim Percorso As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "testi", Elenco & ".txt")
        Return IO.File.ReadAllLines(Percorso).Select(Function(r) r.Split("#"c)).First(Function(c) c.Length > 2 AndAlso c(1) = Voce)(Campo)
    End Function

    ''' <summary>Shows the menu, clicks its button and returns the exercise form that opened.</summary>
    Public Function Apri(Of T As Form)(ByVal Menu As Form, ByVal Bottone As Button) As T
        Menu.Show()
        Attendi()
        Bottone.PerformClick()
        Attendi()
        Assert.True(Menu.IsDisposed)
        Return Application.OpenForms.OfType(Of T).Single()
    End Function

End Module

Public Module Impostazioni
    ''' <summary>The program's own My.Settings, as its forms read and write them.</summary>
    Friend ReadOnly Property My_Settings As Ortografia.My.MySettings
        Get
            Return Ortografia.My.MySettings.Default
        End Get
    End Property
End Module
