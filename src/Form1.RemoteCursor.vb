Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WinForms raises CursorChanged after lvwRemote's Cursor property takes a new value.
    ''' </summary>
    Private Sub lvwRemote_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwRemote.CursorChanged

    End Sub

End Class
