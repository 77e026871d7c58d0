' Stand-in written for this project, replacing the outside library's FengariSystem.Windows.Forms.WinFormResizer class.
Namespace FengariSystem.Windows.Forms

    ''' <summary>Keeps the controls of the Target form in proportion when its client area changes size.</summary>
    Public Class WinFormResizer
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public Property Name As String
        Public Property ReferenceDpi As Integer
        Public Property ReferenceHeight As Integer
        Public Property ReferenceWidth As Integer
        Public Property SaveTargetBounds As Boolean

        Private MioTarget As Form
        Private Inizializzando As Boolean
        Private UltimaDimensione As Size

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Target As Form
            Get
                Return MioTarget
            End Get
            Set(ByVal value As Form)
                If MioTarget IsNot Nothing Then RemoveHandler MioTarget.Resize, AddressOf Target_Resize
                MioTarget = value
                If MioTarget IsNot Nothing Then AddHandler MioTarget.Resize, AddressOf Target_Resize
                If Not Inizializzando Then RicordaDimensione()
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            Inizializzando = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Inizializzando = False
            RicordaDimensione()
        End Sub

        Private Sub RicordaDimensione()
            If MioTarget IsNot Nothing Then UltimaDimensione = MioTarget.ClientSize
        End Sub

        Private Sub Target_Resize(ByVal sender As Object, ByVal e As EventArgs)
            If Inizializzando Then Exit Sub
            Dim Nuova As Size = MioTarget.ClientSize
            ' Minimised: nothing to scale, and the last size is kept for the restore.
            If Nuova.Width = 0 OrElse Nuova.Height = 0 Then Exit Sub
            If UltimaDimensione.Width = 0 OrElse UltimaDimensione.Height = 0 Then
                UltimaDimensione = Nuova : Exit Sub
            End If
            If Nuova = UltimaDimensione Then Exit Sub
            Dim rx As Single = CSng(Nuova.Width / UltimaDimensione.Width)
            Dim ry As Single = CSng(Nuova.Height / UltimaDimensione.Height)
            UltimaDimensione = Nuova
            MioTarget.SuspendLayout()
            For Each c As Control In MioTarget.Controls
                c.Scale(New SizeF(rx, ry))
            Next
            MioTarget.ResumeLayout()
        End Sub

    End Class

End Namespace
