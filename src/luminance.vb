''' <summary>
''' Edits the screen gain in a window beside Form1. Keystrokes are filtered so the text stays
''' numeric, and leaving the box validates the value and calls Form1.Recalculate. Closing the window
''' resets Form1's menu font and its shown flag.
''' </summary>
Public Class luminance

    Private Sub luminance_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Form1.LuminanceToolStripMenuItem.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
        Form1.LuminanceFormShown = False
    End Sub

    Private Sub tb_ScreenGain_GotFocus(sender As Object, e As EventArgs) Handles tb_ScreenGain.GotFocus
        sender.backcolor = Form1.GotFocusColor
    End Sub

    Private Sub tb_ScreenGain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_ScreenGain.KeyPress
        ' Each key is rejected unless the text it would produce is numeric; for example, "1." plus
        ' "5" gives "1.5", which passes. Enter returns focus to Form1's projector count.
        e.Handled = True
        Dim test As String = sender.Text
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = vbCr Then
                Form1.Focus()
                Form1.tbar_ProjectorCount.Focus()
            End If
        Else
            test = test & e.KeyChar
        End If
        If IsNumeric(test) Then
            e.Handled = False
        End If
    End Sub

    Private Sub tb_ScreenGain_LostFocus(sender As Object, e As EventArgs) Handles tb_ScreenGain.LostFocus
        Try
            ' Unparsable text is replaced with the current gain, so the negative comparison below
            ' always sees numeric text.
            Dim d As Decimal = Decimal.Parse(sender.text)
        Catch ex As Exception
            sender.text = Form1.Screen.Gain
        End Try
        sender.backcolor = Form1.LostFocusColor
        If sender.text < 0 Then
            sender.text = Format(Form1.Screen.Gain, "0.0")
        End If


        ' Runs on every focus loss, even when the value is unchanged.
        Form1.Recalculate()
    End Sub

    Private Sub tb_ScreenGain_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_ScreenGain.MouseUp
        sender.selectall()
    End Sub

    Private Sub luminance_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim p As Point = Form1.Location
        ' Places the window against Form1's right edge, aligned with its top.
        Me.Location = New Point(p.X + Form1.Width, p.Y)
    End Sub
End Class
