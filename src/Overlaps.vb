''' <summary>
''' Edits the minimum and maximum overlap stored on Form1.Screen, each shown either as a percentage
''' or as pixels of Form1.Projector.HorizontalResolution. On load the stored values, which are
''' fractions of that width, are copied into the tmp fields (converted to whole pixels where the
''' type is pixels) and shown by Update_textbox. The radio handlers switch a unit and redisplay.
''' Only btn_ok_Click writes back: it validates, turns both entries into fractions again, closes the
''' form and calls Form1.Calculate.
''' </summary>
Public Class Overlaps
    ''' <summary>
    ''' Each tmp value holds a fraction while its type is percentage and a pixel count while it is
    ''' pixels; Update_textbox and the radio handlers rely on this pairing.
    ''' </summary>
    Private tmp_MinOverlapType As Form1.OverlapType
    Private tmp_MaxOverlapType As Form1.OverlapType
    Private tmp_MinOverlap As Double
    Private tmp_MaxOverlap As Double

    Private Sub Overlaps_Load(sender As Object, e As EventArgs) Handles Me.Load
        tmp_MaxOverlapType = Form1.Screen.MaxOverlapType
        tmp_MinOverlapType = Form1.Screen.MinOverlapType
        If tmp_MinOverlapType = Form1.OverlapType.percentage Then
            tmp_MinOverlap = Form1.Screen.MinOverlap
        Else
            ' Fix truncates toward zero, e.g. 0.0513 × 1920 = 98.496 becomes 98 px.
            tmp_MinOverlap = Fix(Form1.Screen.MinOverlap * Form1.Projector.HorizontalResolution)
        End If
        If tmp_MaxOverlapType = Form1.OverlapType.percentage Then
            tmp_MaxOverlap = Form1.Screen.MaxOverlap
        Else
            tmp_MaxOverlap = Fix(Form1.Screen.MaxOverlap * Form1.Projector.HorizontalResolution)
        End If
        Update_textbox()
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Try
            ' The parsed value is discarded; this only checks the text is a number before CDbl
            ' below, and on failure the boxes are refilled from the tmp values.
            Decimal.Parse(tb_min_overlap.Text)
        Catch ex As Exception
            MsgBox("Could not read minimum value, try again", MsgBoxStyle.Critical, "Error")
            Update_textbox()
            Exit Sub
        End Try
        Try
            Decimal.Parse(tb_max_overlap.Text)
        Catch ex As Exception
            MsgBox("Could not read maximum value, try again", MsgBoxStyle.Critical, "Error")
            Update_textbox()
            Exit Sub
        End Try
        If tmp_MinOverlapType = Form1.OverlapType.percentage Then
            ' Both units end as the same fraction: "5" gives 0.05 here, and "96" with a width of
            ' 1920 gives 0.05 in the pixel branch.
            tmp_MinOverlap = CDbl(tb_min_overlap.Text) / 100
        Else
            tmp_MinOverlap = CDbl(tb_min_overlap.Text) / Form1.Projector.HorizontalResolution
        End If
        If tmp_MaxOverlapType = Form1.OverlapType.percentage Then
            tmp_MaxOverlap = CDbl(tb_max_overlap.Text) / 100
        Else
            tmp_MaxOverlap = CDbl(tb_max_overlap.Text) / Form1.Projector.HorizontalResolution
        End If
        ' The limits are checked on fractions, so they hold in either unit; at 1920 px any maximum
        ' above 960 px is rejected.
        If tmp_MaxOverlap > 0.5 Then
            MsgBox("Please enter a maximum overlap smaller than 50%.", MsgBoxStyle.Critical, "Error")
            tb_max_overlap.Focus()
            tb_max_overlap.SelectAll()
            Exit Sub
        End If
        If tmp_MinOverlap <= 0.0 Then
            MsgBox("Please enter a minimum overlap greater than 0%.", MsgBoxStyle.Critical, "Error")
            tb_min_overlap.Focus()
            tb_min_overlap.SelectAll()
            Exit Sub
        End If
        If tmp_MaxOverlap < tmp_MinOverlap Then
            MsgBox("Maximum overlap must be greater than minimum overlap.", MsgBoxStyle.Critical, "Error")
            tb_max_overlap.Focus()
            tb_max_overlap.SelectAll()
            Exit Sub
        End If
        ' passed the check
        Form1.Screen.MaxOverlap = tmp_MaxOverlap
        Form1.Screen.MinOverlap = tmp_MinOverlap
        ' All four Screen fields are set before Form1.Calculate runs, so it sees the new pair and
        ' their units together.
        Form1.Screen.MaxOverlapType = tmp_MaxOverlapType
        Form1.Screen.MinOverlapType = tmp_MinOverlapType

        Me.Close()
        Form1.Calculate()
    End Sub

    Private Sub rb_min_pc_CheckedChanged(sender As Object, e As EventArgs) Handles rb_min_pc.CheckedChanged
        ' Update_textbox calls Select on the radio buttons, which raises CheckedChanged again;
        ' this type check turns those repeat calls into no-ops.
        If tmp_MinOverlapType = Form1.OverlapType.pixels Then
            ' The value is rebuilt from the saved Screen fraction, not from the text box, so an
            ' unsaved edit is replaced when the unit changes.
            tmp_MinOverlap = Form1.Screen.MinOverlap
            tmp_MinOverlapType = Form1.OverlapType.percentage
            Update_textbox()
        End If

    End Sub

    Private Sub rb_min_px_CheckedChanged(sender As Object, e As EventArgs) Handles rb_min_px.CheckedChanged
        If tmp_MinOverlapType = Form1.OverlapType.percentage Then
            tmp_MinOverlap = Fix(Form1.Screen.MinOverlap * Form1.Projector.HorizontalResolution)
            tmp_MinOverlapType = Form1.OverlapType.pixels
            Update_textbox()
        End If
    End Sub

    Private Sub rb_max_pc_CheckedChanged(sender As Object, e As EventArgs) Handles rb_max_pc.CheckedChanged
        If tmp_MaxOverlapType = Form1.OverlapType.pixels Then
            tmp_MaxOverlap = Form1.Screen.MaxOverlap
            tmp_MaxOverlapType = Form1.OverlapType.percentage
            Update_textbox()
        End If
    End Sub

    Private Sub rb_max_px_CheckedChanged(sender As Object, e As EventArgs) Handles rb_max_px.CheckedChanged
        If tmp_MaxOverlapType = Form1.OverlapType.percentage Then
            tmp_MaxOverlap = Fix(Form1.Screen.MaxOverlap * Form1.Projector.HorizontalResolution)
            tmp_MaxOverlapType = Form1.OverlapType.pixels
            Update_textbox()
        End If
    End Sub
    ''' <summary>
    ''' Percentages show with one decimal from fraction × 100, pixels as whole numbers; the matching
    ''' radio button is selected so the display and unit agree.
    ''' </summary>
    Private Sub Update_textbox()
        If tmp_MaxOverlapType = Form1.OverlapType.percentage Then
            tb_max_overlap.Text = Format((tmp_MaxOverlap * 100), "0.0")
            rb_max_pc.Select()
        Else
            tb_max_overlap.Text = Format(tmp_MaxOverlap, "0")
            rb_max_px.Select()
        End If

        If tmp_MinOverlapType = Form1.OverlapType.percentage Then
            tb_min_overlap.Text = Format((tmp_MinOverlap * 100), "0.0")
            rb_min_pc.Select()
        Else
            tb_min_overlap.Text = Format(tmp_MinOverlap, "0")
            rb_min_px.Select()
        End If
    End Sub

    Private Sub tb_max_overlap_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_max_overlap.KeyPress
        ' Keys are blocked by default and allowed only if the text with the character appended at
        ' the end passes IsNumeric; control keys test the current text, and Enter moves focus to
        ' OK without clicking it.
        e.Handled = True
        Dim s As String
        s = sender.Text
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = vbCr Then
                btn_ok.Focus()
            End If
        Else
            s = s & e.KeyChar
        End If
        If IsNumeric(s) Then e.Handled = False
    End Sub

    Private Sub tb_min_overlap_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_min_overlap.KeyPress
        e.Handled = True
        Dim s As String
        s = sender.Text
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = vbCr Then
                btn_ok.Focus()
            End If
        Else
            s = s & e.KeyChar
        End If
        If IsNumeric(s) Then e.Handled = False
    End Sub

    Private Sub tb_max_overlap_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_max_overlap.MouseUp
        ' Selecting everything on click lets the next typed number replace the whole value.
        sender.SelectAll()
    End Sub

    Private Sub tb_min_overlap_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_min_overlap.MouseUp
        sender.SelectAll()
    End Sub
End Class
