''' <summary>
''' Checks how the screen and throw boxes read, convert and refuse input: range limits, the metres
''' and feet buttons, and feet-and-inches text typed through the key filter. Values stay in metres
''' on Form1's Screen and Projector and are only shown in the chosen unit.
''' </summary>
Public Class ScreenTests

    <Fact>
    Public Sub ScreenWidthRecalculates()
        Run(Sub(f)
                ' A 20 m width needs five projectors, and the aspect is 20 / 3 = 6.67.
                Enter(f.tb_ScreenWidth, "20")
                Assert.Equal("20.00", f.tb_ScreenWidth.Text)
                Assert.Equal("5", f.tb_ProjectorCount.Text)
                Assert.Equal("6.67", f.tb_ScreenAspect.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScreenSizeOutOfRangeOrUnreadableReverts()
        Run(Sub(f)
                ' 0.5 and 1001 fall outside the accepted range and abc does not parse, so each one
                ' restores the box's previous value.
                For Each entry In {"0.5", "1001", "abc"}
                    Enter(f.tb_ScreenWidth, entry)
                    Assert.Equal("10.00", f.tb_ScreenWidth.Text)
                    Enter(f.tb_ScreenHeight, entry)
                    Assert.Equal("3.00", f.tb_ScreenHeight.Text)
                Next
                ' In feet each box reverts to its previous value in feet.
                f.rb_Screen_feet.PerformClick()
                ' 10 / 0.3048 = 32.81 and 3 / 0.3048 = 9.84, and the refused entries leave the
                ' count at two projectors.
                Enter(f.tb_ScreenWidth, "abc")
                Assert.Equal("32.81", f.tb_ScreenWidth.Text)
                Enter(f.tb_ScreenHeight, "1001")
                Assert.Equal("9.84", f.tb_ScreenHeight.Text)
                Assert.Equal("2", f.tb_ProjectorCount.Text)
                f.rb_Projector_feet.PerformClick()
                ' 8 m is 26.25 ft, and the lens ratio stays at 1.52 because changing units does
                ' not move the stored throw.
                Enter(f.tb_Throw, "abc")
                Assert.Equal("26.25", f.tb_Throw.Text)
                Assert.Equal("1.52", f.tb_LensRatio.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub FeetAndInchesSwitchScreenToFeet()
        Run(Sub(f)
                f.tb_ScreenWidth.Text = ""
                Assert.True(Type(f.tb_ScreenWidth, "32' 6"""))
                ' Leaving the box parses 32' 6" as 32.5 ft, switches the screen to feet and
                ' rewrites the height, so the aspect becomes 32.5 / 9.84 = 3.30.
                Enter(f.tb_ScreenWidth, f.tb_ScreenWidth.Text)
                Assert.True(f.rb_Screen_feet.Checked)
                Assert.Equal("32.50", f.tb_ScreenWidth.Text)
                Assert.Equal("9.84", f.tb_ScreenHeight.Text)
                Assert.Equal("3.30", f.tb_ScreenAspect.Text)
                Assert.Equal(32.5 * 0.3048, f.Screen.Width, 6)
            End Sub)
    End Sub

    <Fact>
    Public Sub KeyFilterTakesNumbersAndFeetAndInches()
        Run(Sub(f)
                For Each entry In {"10", "3.5", "32' 9.5""", "6""", "9' 10.1"""}
                    f.tb_ScreenHeight.Text = ""
                    Assert.True(Type(f.tb_ScreenHeight, entry), entry)
                Next
                ' Refused here: letters, a unit other than feet or inches, a bare mark, a second
                ' feet mark, and digits after the inches mark.
                For Each entry In {"abc", "3m", "'", """", "3'6'", "6""7"}
                    f.tb_ScreenHeight.Text = ""
                    Assert.False(Type(f.tb_ScreenHeight, entry), entry)
                Next
                f.tb_Throw.Text = ""
                Assert.True(Type(f.tb_Throw, "26' 3"""))
                ' 26' 3" is 26.25 ft, stored as 26.25 × 0.3048 = 8.001 m, and entering it switches
                ' the projector units to feet.
                Enter(f.tb_Throw, f.tb_Throw.Text)
                Assert.True(f.rb_Projector_feet.Checked)
                Assert.Equal("26.25", f.tb_Throw.Text)
                Assert.Equal(8.001, f.Projector.ThrowDistance, 3)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnitsRewriteTheBoxes()
        Run(Sub(f)
                f.rb_Screen_feet.PerformClick()
                Assert.Equal("32.81", f.tb_ScreenWidth.Text)
                Assert.Equal("9.84", f.tb_ScreenHeight.Text)
                ' The 4.73 m separation reads as 15.50 ft, and switching both back shows the
                ' original metres unchanged.
                f.rb_Projector_feet.PerformClick()
                Assert.Equal("26.25", f.tb_Throw.Text)
                Assert.Equal("15.50", f.tb_ProjectorSeparation.Text)
                f.rb_Screen_metres.PerformClick()
                f.rb_Projector_metres.PerformClick()
                Assert.Equal("10.00", f.tb_ScreenWidth.Text)
                Assert.Equal("8.00", f.tb_Throw.Text)
                Assert.Equal(10.0, f.Screen.Width, 6)
            End Sub)
    End Sub
End Class
