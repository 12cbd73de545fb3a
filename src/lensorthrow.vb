Public Class lensorthrow

    Private Sub lensorthrow_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The current mode is checked when the dialog opens.
        If Form1.Projector.lens_or_throw = Form1._lens_or_throw.lens Then
            rb_lens.Checked = True
        Else
            rb_throw.Checked = True
        End If
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The typed box becomes editable and the derived one read-only, then the layout is
    ''' recalculated without losing a projector count picked on the slider.
    ''' </summary>
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        If rb_lens.Checked Then
            Form1.Projector.lens_or_throw = Form1._lens_or_throw.lens
        Else
            Form1.Projector.lens_or_throw = Form1._lens_or_throw.throw_distance
        End If
        Form1.SetLensOrThrowBoxes()

        Me.Close()
        Form1.Recalculate()
    End Sub
End Class
