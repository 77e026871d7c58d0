''' <summary>
''' Delivers the application's key presses to a control without Windows hooks: each instance
''' registers itself as a message filter and raises KeyDown/KeyUp for every key message that
''' the application receives. The message is never swallowed. Rilascia removes the filter.
''' </summary>
Public Class clsHookTastiera
    Implements IMessageFilter

    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_KEYUP As Integer = &H101
    Private Const WM_SYSKEYDOWN As Integer = &H104
    Private Const WM_SYSKEYUP As Integer = &H105

    Public Event KeyDown(ByVal Key As Keys)
    Public Event KeyUp(ByVal Key As Keys)

    Public Sub New()
        Application.AddMessageFilter(Me)
    End Sub

    Public Sub Rilascia()
        Application.RemoveMessageFilter(Me)
    End Sub

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Dim Key As Keys = CType(m.WParam.ToInt32 And Keys.KeyCode, Keys)
        Select Case m.Msg
            Case WM_KEYDOWN, WM_SYSKEYDOWN
                RaiseEvent KeyDown(Key)
            Case WM_KEYUP, WM_SYSKEYUP
                RaiseEvent KeyUp(Key)
        End Select
        Return False
    End Function

End Class
