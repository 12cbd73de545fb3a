''' <summary>
''' Checks how Form1 derives pixel space, lumens, colours and lens ratio from the projector
''' settings. Many of the figures share one base: two 1920-wide projectors with 200 pixels of
''' overlap span 3640 pixels across 10 m, so each projector covers 10 × 1920 / 3640 ≈ 5.27 m.
''' </summary>
Public Class ProjectionTests

    <Fact>
    Public Sub ResolutionKeepsPixelOverlaps()
        Run(Sub(f)
                SetOverlap(f, Sub(o)
                                  o.rb_min_px.PerformClick()
                                  o.tb_min_overlap.Text = "250"
                                  o.btn_ok.PerformClick()
                              End Sub)
                Assert.Equal("250", f.tb_OverlapPixels.Text)
                f.cb_NativeResolution.SelectedIndex = 15
                ' The 250 pixels survive the resolution change, and with two projectors 2 × 1280 −
                ' 250 = 2310 and 2 × 1920 − 250 = 3590.
                Assert.Equal("250", f.tb_OverlapPixels.Text)
                Assert.Equal("2310 x 800", f.tb_PixelSpace.Text)
                f.cb_NativeResolution.SelectedIndex = 12
                Assert.Equal("3590 x 1080", f.tb_PixelSpace.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub LumensSetEffectiveLumensAndLuminance()
        Run(Sub(f)
                ' Effective lumens scale by the share of projector rows the screen uses: 3640 ×
                ' 0.3 = 1092 of 1200 rows is 0.91, so 5000 gives 4550.
                Enter(f.tb_Lumens, "5000")
                Assert.Equal("4550", f.tb_EffLumens.Text)
                Assert.Equal("91", Forms.luminance.tb_Luminance.Text)
                ' A negative or unreadable entry restores the last accepted value of 5000.
                For Each entry In {"-5", "abc"}
                    Enter(f.tb_Lumens, entry)
                    Assert.Equal("5000", f.tb_Lumens.Text)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub SliderChoosesProjectorCount()
        Run(Sub(f)
                f.tbar_ProjectorCount.Value = 0
                Assert.Equal("1", f.tb_ProjectorCount.Text)
                Assert.Equal("1920 x 1200", f.tb_PixelSpace.Text)
                ' One projector has no blend, so the overlap group is disabled; 1920 × 0.3 = 576
                ' of 1200 rows is 0.48, and 10000 × 0.48 = 4800.
                Assert.False(f.gb_Overlap.Enabled)
                Assert.Equal("4800", f.tb_EffLumens.Text)
                Assert.Equal("1920 x 576", f.tb_Effective_PixelSpace.Text)
                f.tbar_ProjectorCount.Value = 1
                Assert.Equal("3640 x 1200", f.tb_PixelSpace.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub OverShootColourFollowsTheLightOffScreen()
        Run(Sub(f)
                f.tbar_ProjectorCount.Value = 0
                ' With 48% of the light on the screen the box is red; at 4 m high, 768 of 1200
                ' rows gives 64% and the box turns yellow.
                Assert.Equal(Color.FromArgb(255, 255, 0, 0), f.tb_EffLumens.BackColor)
                Enter(f.tb_ScreenHeight, "4")
                Assert.Equal("6400", f.tb_EffLumens.Text)
                Assert.Equal(Color.FromArgb(255, 255, 0), f.tb_EffLumens.BackColor)
                Enter(f.tb_ScreenWidth, "20")
                Assert.False(f.gb_Overshoot.Enabled)
                Assert.Equal(SystemColors.Control, f.tb_EffLumens.BackColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub ThrowGivesLensRatio()
        Run(Sub(f)
                ' Lens ratio is the throw over the width one projector covers, so 10 / 5.27 ≈
                ' 1.90.
                Enter(f.tb_Throw, "10")
                Assert.Equal("1.90", f.tb_LensRatio.Text)
                For Each entry In {"0.5", "1001", "abc"}
                    Enter(f.tb_Throw, entry)
                    Assert.Equal("10.00", f.tb_Throw.Text)
                Next
            End Sub)
    End Sub

    ''' <summary>Opens Options > Lens Ratio / Throw, picks a mode and presses OK or Cancel.</summary>
    Private Sub ChooseMode(ByVal f As BlendCalc.Form1, ByVal lens As Boolean, ByVal ok As Boolean)
        WhenModal(Sub(d)
                         Dim l = DirectCast(d, BlendCalc.lensorthrow)
                         ' The dialog must open with the mode already in force checked.
                         Assert.Equal(f.Projector.lens_or_throw = BlendCalc.Form1._lens_or_throw.lens, l.rb_lens.Checked)
                         If lens Then l.rb_lens.PerformClick() Else l.rb_throw.PerformClick()
                         If ok Then l.btn_ok.PerformClick() Else l.btn_cancel.PerformClick()
                     End Sub)
        f.LensRatioThrowToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub LensModeGivesThrowFromRatio()
        Run(Sub(f)
                ChooseMode(f, True, True)
                Assert.False(f.tb_LensRatio.ReadOnly)
                Assert.True(f.tb_Throw.ReadOnly)
                ' In lens mode the throw follows from the ratio, 2 × 5.27 ≈ 10.55, and a ratio of
                ' 30 is held at 20.00.
                Enter(f.tb_LensRatio, "2")
                Assert.Equal("10.55", f.tb_Throw.Text)
                Enter(f.tb_LensRatio, "30")
                Assert.Equal("20.00", f.tb_LensRatio.Text)
                ChooseMode(f, False, False)
                Assert.True(f.tb_Throw.ReadOnly)
                ChooseMode(f, False, True)
                Assert.False(f.tb_Throw.ReadOnly)
                Assert.True(f.tb_LensRatio.ReadOnly)
                Enter(f.tb_Throw, "8")
                Assert.Equal("1.52", f.tb_LensRatio.Text)
            End Sub)
    End Sub
End Class
