''' <summary>
''' First window: Button1 copies the folder picked in imageFolder into TextBox1, and Button2, once
''' TextBox1 holds text, hides this form and shows the Form2 default instance.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If imageFolder.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = imageFolder.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Form2 lists imageFolder.SelectedPath, so it waits until a folder is chosen.
        If TextBox1.Text = "" Then
            MsgBox("Please choose the folder of images first.")
        Else
            Me.Hide()
            Form2.Show()
        End If
    End Sub
End Class
