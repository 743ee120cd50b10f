' Drives Form1 and Form2 through their default instances, as the program joins them, on the
' user32 stand-in (stubs/) with the modes of stubs/modes.txt.
Public Class FormTests

    Private ReadOnly Form1 As BildschirmauflösungSettings.Form1 = BildschirmauflösungSettings.My.MyProject.Forms.Form1

    <Fact>
    Public Sub Job1_Form1_listet_jede_Auflösung_Farbtiefe_und_Frequenz_einmal()
        Form1.Show()
        Assert.Equal({"1024x768", "800x600"}, Form1.ComboBox1.Items.Cast(Of String)())
        Assert.Equal({"32", "16"}, Form1.ComboBox2.Items.Cast(Of String)())
        Assert.Equal({"60", "75"}, Form1.ComboBox3.Items.Cast(Of String)())
    End Sub

End Class
