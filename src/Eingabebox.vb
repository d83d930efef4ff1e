''' <summary>
''' The file-name dialog of Button1 in Form1. Each time it opens, the field holds sonobildnam.
''' OK or Enter puts the field's text into sonobildnam, Esc puts "EsCEsCEsC" into it, which
''' ends the program without copying.
''' </summary>
Public Class Eingabebox

    Private Sub Eingabebox_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            TextBox1.Text = sonobildnam
            TextBox1.SelectionStart = TextBox1.Text.Length
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        sonobildnam = TextBox1.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Eingabebox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            sonobildnam = "EsCEsCEsC"
            DialogResult = DialogResult.Cancel
        End If
    End Sub
End Class
