''' <summary>
''' Closes itself on any mouse click on the form's surface.
''' </summary>
Public Class FrmAbout

    Private Sub FrmAbout_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        Me.Close()
    End Sub
End Class
