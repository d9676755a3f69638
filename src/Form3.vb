Public Class Form3

    Private Sub Form3_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Label1.Text = "Resize me!" & vbCrLf & "Size in pixels= " & ClientSize.ToString()
    End Sub

    ' Closing from the title bar only hides the window, so that Save still reads the size chosen.
    Private Sub Form3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
