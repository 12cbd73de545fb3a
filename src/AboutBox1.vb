Public Class AboutBox1

    ''' <summary>
    ''' Name, version and copyright are read from the assembly, which the project file sets.
    ''' </summary>
    Private Sub AboutBox1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        lbl_ProductName.Text = My.Application.Info.ProductName
        lbl_Version.Text = "Version " & My.Application.Info.Version.ToString(2)
        lbl_Copyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.Close()
    End Sub
End Class
