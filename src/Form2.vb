Public Class Form2

    ' The lens is shown without taking the keyboard focus from the window being typed in.
    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Me.Hide()
    End Sub

End Class
