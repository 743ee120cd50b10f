' Lists the primary screen's display modes and passes a chosen mode back to Form1. On load, a
' header line goes to index 0 and every mode from Show_Update_Display.GetSizes_Bits_Hertz follows
' it. A double click or Enter on a mode splits its text into resolution, frequency and colour
' depth, stores them in the module's Info_ fields and Form1's combo boxes, and then clicks
' Form1.Button4. Dragging Button1 moves the window.
Imports System.Drawing.Font

Public Class Form2
    ''' <summary>
    ''' Offset of the cursor from the form's top-left corner, captured when Button1 is pressed so
    ''' the form follows the cursor without jumping.
    ''' </summary>
    Dim x, y As Integer

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        ListBox1.Items.Clear()
        ListBox1.Items.Add("Die gesamte Bildschirmauflösungen mit Hz und Bits die Kompatibel sind:")
        ListBox1.Items.AddRange(Show_Update_Display.GetSizes_Bits_Hertz(""))
        ' Subtracting one leaves out the header line, so an empty enumeration shows 0 and then the
        ' error message.
        Me.Text = "Auflistung: " + CStr(ListBox1.Items.Count - 1)
        If ListBox1.Items.Count > 1 Then
            ListBox1.SelectedIndex = ListBox1.Items.Count - 1
        Else
            MsgBox("Die Liste kann nicht angezeigt werden!", MsgBoxStyle.Exclamation, "FEHLER!")
        End If
    End Sub

    Sub Übergabe()
        With ListBox1
            ' Index 0 is the header, so only real modes are passed on.
            If ListBox1.SelectedIndex > 0 Then
                'Auflösung: 800x600        Hz-Frequenz: 60        Farbtiefe: 32
                Info_Auflösung = .SelectedItem.ToString.Split(" "c)(1)
                Form1.ComboBox1.Text = Info_Auflösung
                Info_Farbtiefe = .SelectedItem.ToString.Split(" "c)(19)
                Form1.ComboBox2.Text = Info_Farbtiefe
                Info_HzFrequenz = .SelectedItem.ToString.Split(" "c)(10)
                Form1.ComboBox3.Text = Info_HzFrequenz
                ' The combo boxes and Info_ fields are filled before Button4 is clicked.
                Form1.Button4.PerformClick()
                Form1.Button4.PerformClick()
            End If
        End With
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        Übergabe()
    End Sub

    Private Sub ListBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyUp
        If e.KeyCode = Keys.Enter Then
            Übergabe()
        End If
    End Sub

    Private Sub Button1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Button1.MouseDown
        x = Control.MousePosition.X - Me.Location.X
        y = Control.MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Button1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Button1.MouseMove
        If e.Button = MouseButtons.Left Then
            Me.Location = New Point(Control.MousePosition.X - x, Control.MousePosition.Y - y)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Form2_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Resets Form1's Button7 caption whenever this window closes, whether through Button3 or
        ' otherwise.
        Form1.Button7.Text = "Alle Modi's anzeigen"
    End Sub

End Class
