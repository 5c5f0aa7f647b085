''' <summary>
''' Asks for a user name, copies it into Form1's name box, then closes.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form1.TextBox1.Text = TextBox1.Text
        Me.Close()
    End Sub

End Class
