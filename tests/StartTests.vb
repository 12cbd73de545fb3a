''' <summary>
''' Checks the figures a fresh Form1 shows from its defaults, and that closing Form1 also disposes
''' its luminance and About windows.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub DefaultsGiveTwoProjectors()
        Run(Sub(f)
                Assert.Equal("2", f.tb_ProjectorCount.Text)
                Assert.Equal("200", f.tb_OverlapPixels.Text)
                Assert.Equal("10.4", f.tb_OverlapPercentage.Text)
                ' 2 × 1920 − 200 = 3640 pixels, and the separation is 10 × 1720 / 3640 ≈ 4.73 m.
                Assert.Equal("3640 x 1200", f.tb_PixelSpace.Text)
                Assert.Equal("4.73", f.tb_ProjectorSeparation.Text)
                Assert.Equal("1.52", f.tb_LensRatio.Text)
                Assert.Equal("9100", f.tb_EffLumens.Text)
                Assert.Equal(Color.FromArgb(255, 0, 255, 0), f.tb_EffLumens.BackColor)
                Assert.Equal("3640 x 1092", f.tb_Effective_PixelSpace.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingReleasesLuminanceWindowAndAboutBox()
        Run(Sub(f)
                f.LuminanceToolStripMenuItem.PerformClick()
                f.AboutToolStripMenuItem.PerformClick()
                Dim lum = Forms.luminance
                Dim about = Forms.AboutBox1
                ' The windows are disposed by Form1's own close, which is checked before Run's
                ' cleanup disposes whatever is left.
                f.Close()
                Assert.True(lum.IsDisposed)
                Assert.True(about.IsDisposed)
            End Sub)
    End Sub
End Class
