''' <summary>
''' Sets the picture's size mode to the enum member named by the combo box text.
''' </summary>
Public Class FrmResimGoster

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        PictureBox1.SizeMode = [Enum].Parse(GetType(PictureBoxSizeMode), ComboBox1.Text)
    End Sub
End Class
