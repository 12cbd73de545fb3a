''' <summary>
''' Exercises the Set Overlap, Luminance, background image, About and Instructions windows through
''' Form1's menus, and checks what each leaves on Form1. Every modal window is handled by an action
''' queued with WhenModal before the click that opens it, because that click returns only after the
''' window closes.
''' </summary>
Public Class DialogTests

    <Fact>
    Public Sub SetOverlapStoresTheMinimum()
        Run(Sub(f)
                ' The dialog opens with the stored minimum as a percentage: 200 of 1920 pixels is
                ' 10.4.
                SetOverlap(f, Sub(o)
                                  Assert.Equal("10.4", o.tb_min_overlap.Text)
                                  o.tb_min_overlap.Text = "15"
                                  o.btn_ok.PerformClick()
                              End Sub)
                ' A 15% minimum widens the overlap to 0.15 × 1920 = 288 pixels, so two projectors
                ' span 2 × 1920 − 288 = 3552.
                Assert.Equal("15.0", f.tb_OverlapPercentage.Text)
                Assert.Equal("288", f.tb_OverlapPixels.Text)
                Assert.Equal("3552 x 1200", f.tb_PixelSpace.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SetOverlapRefusesBadLimits()
        Run(Sub(f)
                SetOverlap(f, Sub(o)
                                  o.tb_min_overlap.Text = "x"
                                  ' An unreadable minimum is refused and its box is refilled with
                                  ' the stored 10.4, so the next message is about the maximum
                                  ' alone.
                                  Assert.Equal("Could not read minimum value, try again", ClickForMessage(o.btn_ok))
                                  Assert.Equal("10.4", o.tb_min_overlap.Text)
                                  o.tb_max_overlap.Text = "x"
                                  Assert.Equal("Could not read maximum value, try again", ClickForMessage(o.btn_ok))
                                  o.tb_max_overlap.Text = "50.5"
                                  ' The remaining messages each cover one rule: a maximum under
                                  ' 50%, a minimum above 0%, and a maximum above the minimum, here
                                  ' 35 against 40.
                                  Assert.Equal("Please enter a maximum overlap smaller than 50%.", ClickForMessage(o.btn_ok))
                                  o.tb_max_overlap.Text = "35"
                                  o.tb_min_overlap.Text = "0"
                                  Assert.Equal("Please enter a minimum overlap greater than 0%.", ClickForMessage(o.btn_ok))
                                  o.tb_min_overlap.Text = "40"
                                  Assert.Equal("Maximum overlap must be greater than minimum overlap.", ClickForMessage(o.btn_ok))
                                  o.btn_cancel.PerformClick()
                              End Sub)
                ' After Cancel the screen still holds 0.10416 and 0.35, so none of the refused
                ' entries was stored.
                Assert.Equal(0.10416, f.Screen.MinOverlap)
                Assert.Equal(0.35, f.Screen.MaxOverlap)
            End Sub)
    End Sub

    <Fact>
    Public Sub LuminanceWindowFollowsMainWindowAndGain()
        Run(Sub(f)
                f.LuminanceToolStripMenuItem.PerformClick()
                Dim lum = Forms.luminance
                Assert.True(lum.Visible)
                Assert.True(f.LuminanceToolStripMenuItem.Font.Bold)
                Assert.Equal("183", lum.tb_Luminance.Text)
                Assert.Equal("53.4", lum.tb_Luminance_fl.Text)
                ' Doubling the screen gain doubles the luminance, from 183 to 366.
                Enter(lum.tb_ScreenGain, "2")
                Assert.Equal("366", lum.tb_Luminance.Text)
                ' Moving the main window moves the luminance window too, which stays against
                ' Form1's right edge at the same top.
                f.Location = New Point(40, 50)
                Assert.Equal(New Point(40 + f.Width, 50), lum.Location)
                lum.Close()
                Assert.False(f.LuminanceFormShown)
                Assert.False(f.LuminanceToolStripMenuItem.Font.Bold)
                f.LuminanceToolStripMenuItem.PerformClick()
                ' The menu item toggles the window: the first click reopens it and the second
                ' hides it.
                f.LuminanceToolStripMenuItem.PerformClick()
                Assert.False(Forms.luminance.Visible)
            End Sub)
    End Sub

    ''' <summary>
    ''' Picks a file in Options > Load background image...; answer, when given, gets the message
    ''' that the program then shows.
    ''' </summary>
    Private Sub LoadBackground(ByVal f As BlendCalc.Form1, ByVal path As String, Optional ByVal answer As Action(Of String) = Nothing)
        WhenModal(Sub(d)
                      ' The file name goes into the first editable (DropDown) combo box, and the
                      ' dialog's accept button then confirms it.
                      d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                      ' The message handler is queued only at this point, so it waits for the
                      ' window that opens after the file dialog rather than the dialog itself.
                      If answer IsNot Nothing Then WhenMessage(answer)
                      DirectCast(d.AcceptButton, Button).PerformClick()
                  End Sub)
        f.LoadBackgroundToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub BackgroundImageLoadsAndClears()
        Dim png = IO.Path.Combine(IO.Path.GetTempPath(), "blendcalc-background.png")
        Dim notImage = IO.Path.Combine(IO.Path.GetTempPath(), "blendcalc-not-an-image.png")
        Using b As New Bitmap(40, 12)
            b.Save(png)
        End Using
        IO.File.WriteAllText(notImage, "not an image")
        Run(Sub(f)
                LoadBackground(f, png)
                Assert.True(f.PictureBox1.Visible)
                Assert.Equal(40, f.PictureBox1.Image.Width)
                ' Fitted over the screen frame: 30 px in, with the screen's shape.
                Assert.Equal(30, f.PictureBox1.Left)
                ' Only the aspect is compared, to one decimal place, against the 10 m by 3 m
                ' screen.
                Assert.Equal(10 / 3, f.PictureBox1.Width / f.PictureBox1.Height, 1)
                f.ClearBackgroundImageToolStripMenuItem.PerformClick()
                Assert.False(f.PictureBox1.Visible)
                Dim message As String = Nothing
                LoadBackground(f, notImage, Sub(text) message = text)
                Assert.Equal("Could not open file.", message)
                Assert.False(f.PictureBox1.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutAndInstructions()
        Run(Sub(f)
                f.AboutToolStripMenuItem.PerformClick()
                Dim about = Forms.AboutBox1
                ' ToString(2) keeps only the major and minor parts of the assembly version.
                Assert.Equal("Version 2.5", about.lbl_Version.Text)
                Assert.Equal("© 2009 Alex Morgan", about.lbl_Copyright.Text)
                about.btn_ok.PerformClick()
                Assert.True(about.IsDisposed)
                Dim shown = False
                ' The Instructions window is modal, so its title, its text and its Modal flag are
                ' checked from inside its loop and recorded in shown.
                WhenModal(Sub(d)
                                 Dim h = DirectCast(d, BlendCalc.Help)
                                 shown = h.Modal AndAlso h.Text = "Instructions" AndAlso h.tb_Instructions.Text.Contains("Set Overlap")
                                 h.btn_ok.PerformClick()
                             End Sub)
                f.HelpContentsToolStripMenuItem.PerformClick()
                Assert.True(shown)
                Assert.False(Forms.Help.Visible)
            End Sub)
    End Sub
End Class
