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
        Filo.Start()
        Filo.Join()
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
        Dim Giu As Message = Message.Create(Destinatario.Handle, &H100, New IntPtr(Tasto), IntPtr.Zero)
        Dim Su As Message = Message.Create(Destinatario.Handle, &H101, New IntPtr(Tasto), IntPtr.Zero)
        PassaAiFiltri(Giu)
        PassaAiFiltri(Su)
    End Sub

    Private Sub PassaAiFiltri(ByVal Messaggio As Message)
        Dim Filtri = GetType(Application).GetField("message_filters", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        For Each Filtro As IMessageFilter In CType(Filtri.GetValue(Nothing), IEnumerable).Cast(Of IMessageFilter).ToList()
            Filtro.PreFilterMessage(Messaggio)
        Next
    End Sub

End Module

Public Module Impostazioni
    ''' <summary>The program's own My.Settings, as its forms read and write them.</summary>
    Friend ReadOnly Property My_Settings As Ortografia.My.MySettings
        Get
            Return Ortografia.My.MySettings.Default
        End Get
    End Property
End Module
