' Drives Form1 and Form2 through their default instances, as the program joins them, on the
' user32 stand-in (stubs/) with the modes of stubs/modes.txt.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' The default instance is the same Form1 that Form2's handlers reach through My.Forms, so the
    ''' test's box and button changes are seen on both sides.
    ''' </summary>
    Private ReadOnly Form1 As BildschirmauflösungSettings.Form1 = BildschirmauflösungSettings.My.MyProject.Forms.Form1

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a My.Forms default instance to Nothing disposes it, so each test, run on a new
        ' FormTests, gets fresh forms whose Load handler fills the combo boxes again.
        BildschirmauflösungSettings.My.MyProject.Forms.Form2 = Nothing
        BildschirmauflösungSettings.My.MyProject.Forms.Form1 = Nothing
    End Sub

    ' The stand-in's current mode, read back as "800x600 32 60".
    Private Shared Function Aktuell() As String
        Dim DM As New BildschirmauflösungSettings.Show_Update_Display.DEVMODEA
        ' ENUM_CURRENT_SETTINGS fills DM with the active mode; a device name of Nothing asks for
        ' the current display.
        BildschirmauflösungSettings.Show_Update_Display.EnumDisplaySettings(Nothing, BildschirmauflösungSettings.Show_Update_Display.Para_Enum.ENUM_CURRENT_SETTINGS, DM)
        ' For example, width 800, height 600, 32 bits and 60 Hz join to "800x600 32 60", the form
        ' the asserts compare against.
        Return DM.dmPelsWidth & "x" & DM.dmPelsHeight & " " & DM.dmBitsPerPel & " " & DM.dmDisplayFrequency
    End Function

    ''' <summary>
    ''' Fills the three boxes as typed text and clicks Button4, whose handler calls ChangeResolution
    ''' only when all four numbers parse.
    ''' </summary>
    Private Sub Übernehmen(Auflösung As String, Farbtiefe As String, HzFrequenz As String)
        Form1.ComboBox1.Text = Auflösung
        Form1.ComboBox2.Text = Farbtiefe
        Form1.ComboBox3.Text = HzFrequenz
        Form1.Button4.PerformClick()
    End Sub

    ' Raises a control's event as a user's key or mouse would, through its protected On… method.
    Private Shared Sub Auslösen(Steuerelement As Control, Ereignis As String, Argumente As EventArgs)
        ' "KeyUp" becomes the protected OnKeyUp; looking it up on Control also finds it for a
        ' ListBox, which inherits it.
        GetType(Control).GetMethod("On" & Ereignis, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Steuerelement, {Argumente})
    End Sub

    <Fact>
    Public Sub Form1_listet_jede_Auflösung_Farbtiefe_und_Frequenz_einmal()
        Form1.Show()
        ' Assert.Equal compares item by item, so both the values and their order must match.
        Assert.Equal({"1024x768", "800x600"}, Form1.ComboBox1.Items.Cast(Of String)())
        Assert.Equal({"32", "16"}, Form1.ComboBox2.Items.Cast(Of String)())
        Assert.Equal({"60", "75"}, Form1.ComboBox3.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub Übernehmen_setzt_den_gewählten_Modus()
        Form1.Show()
        Übernehmen("800x600", "16", "60")
        Assert.Equal("800x600 16 60", Aktuell())
        ' A display number is no grayscale or interlace flag for the driver.
        BildschirmauflösungSettings.Show_Update_Display.ChangeResolution(1, 1024, 768, 32, 60)
        Assert.Equal("1024x768 32 60", Aktuell())
    End Sub

    <Fact>
    Public Sub Ein_fehlender_Modus_oder_ein_Feld_ohne_Zahl_ändert_nichts()
        Form1.Show()
        Dim Vorher As String = Aktuell()
        Übernehmen("640x480", "32", "60")
        Assert.Equal(Vorher, Aktuell())
        Übernehmen("800x600", "", "60")
        Übernehmen("800", "32", "60")
        Assert.Equal(Vorher, Aktuell())
    End Sub

    <Fact>
    Public Sub Button7_zeigt_alle_Modi_und_blendet_sie_wieder_aus()
        Form1.Show()
        Form1.Button7.PerformClick()
        Dim Form2 As BildschirmauflösungSettings.Form2 = BildschirmauflösungSettings.My.MyProject.Forms.Form2
        Assert.True(Form2.Visible)
        Assert.Equal("Auflösung: 800x600        Hz-Frequenz: 75        Farbtiefe: 32", Form2.ListBox1.Items(3))
        ' Five lines are a header at index 0 and four modes, matching "Auflistung: 4"; the last
        ' line ends up selected.
        Assert.Equal(5, Form2.ListBox1.Items.Count)
        Assert.Equal("Auflistung: 4", Form2.Text)
        Assert.Equal(4, Form2.ListBox1.SelectedIndex)
        Assert.Equal("Alle Modi's ausblenden", Form1.Button7.Text)
        Form1.Button7.PerformClick()
        Assert.False(Form2.Visible)
        Assert.Equal("Alle Modi's anzeigen", Form1.Button7.Text)
    End Sub

    <Fact>
    Public Sub Enter_oder_Doppelklick_auf_einer_Zeile_übernimmt_ihren_Modus()
        Form1.Show()
        Form1.Button7.PerformClick()
        Dim ListBox1 As ListBox = BildschirmauflösungSettings.My.MyProject.Forms.Form2.ListBox1
        ListBox1.SelectedIndex = 3
        Auslösen(ListBox1, "KeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Equal({"800x600", "32", "75"}, {Form1.ComboBox1.Text, Form1.ComboBox2.Text, Form1.ComboBox3.Text})
        Assert.Equal("800x600 32 75", Aktuell())
        ListBox1.SelectedIndex = 1
        Auslösen(ListBox1, "DoubleClick", EventArgs.Empty)
        Assert.Equal("1024x768 32 60", Aktuell())
        ' The header line passes nothing.
        ListBox1.SelectedIndex = 0
        Auslösen(ListBox1, "DoubleClick", EventArgs.Empty)
        Assert.Equal("1024x768", Form1.ComboBox1.Text)
    End Sub

    <Fact>
    Public Sub Form2_schließt_und_minimiert_sich_mit_eigenen_Knöpfen()
        Form1.Show()
        Form1.Button7.PerformClick()
        Dim Form2 As BildschirmauflösungSettings.Form2 = BildschirmauflösungSettings.My.MyProject.Forms.Form2
        Form2.Button3.PerformClick()
        ' Closing runs Form2's Closing handler, which puts Button7's text back.
        Assert.False(Form2.Visible)
        Assert.Equal("Alle Modi's anzeigen", Form1.Button7.Text)
        ' Xvfb has no window manager to minimise a shown window, so Button2 is clicked on a Form2
        ' that is not shown yet.
        Form2 = BildschirmauflösungSettings.My.MyProject.Forms.Form2
        Auslösen(Form2.Button2, "Click", EventArgs.Empty)
        Assert.Equal(FormWindowState.Minimized, Form2.WindowState)
    End Sub

End Class
