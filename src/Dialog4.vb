''' <summary>
''' Holds no logic of its own. Clicking OK closes it.
''' </summary>
Public Class Dialog4

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

End Class
