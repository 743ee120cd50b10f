Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.Items.AddRange(Show_Update_Display.GetSizes())
        ComboBox2.Items.AddRange(Show_Update_Display.GetBits())
        ComboBox3.Items.AddRange(Show_Update_Display.GetHertz())
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        'Auflösung "800x600", Farbtiefe "32", Hz-Frequenz "60"
        Dim Auflösung As String() = ComboBox1.Text.Split("x"c)
        Dim Breite, Höhe As UInteger
        Dim Farbtiefe, HzFrequenz As UShort
        ' A box without a number changes nothing and shows nothing, like ChangeResolution's own
        ' refusals.
        If Auflösung.Length = 2 AndAlso UInteger.TryParse(Auflösung(0), Breite) AndAlso UInteger.TryParse(Auflösung(1), Höhe) _
            AndAlso UShort.TryParse(ComboBox2.Text, Farbtiefe) AndAlso UShort.TryParse(ComboBox3.Text, HzFrequenz) Then
            ChangeResolution(0, Breite, Höhe, Farbtiefe, HzFrequenz)
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Form2's Closing handler sets the text back.
        If Form2.Visible Then
            Form2.Close()
        Else
            Form2.Show()
            Button7.Text = "Alle Modi's ausblenden"
        End If
    End Sub

End Class
