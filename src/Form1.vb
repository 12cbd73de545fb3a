''' <summary>
''' Works out how many projectors of a chosen native resolution must stand side by side to cover a
''' screen, how far apart they stand, how much neighbouring images overlap, the resulting pixel
''' space, the throw distance or lens ratio and the luminance, then draws the layout on Panel1 and
''' prints it. The Screen, Projector and PixelSpace structures hold the shared state, with every
''' length in metres; the Units fields only change how values are shown and how typed text is read
''' back. Edit boxes validate on LostFocus and then run Calculate, which fits images to the screen
''' height, or CalculateForCount, which fixes the count and stretches images across the screen width
''' with only the minimum overlap. Both end through SetSeparation, SetLens and SetLuminance and a
''' Panel1 repaint. state_Calculate must be raised while code writes controls whose events would
''' recalculate, and Form1_Load must set resolution, units and overlap defaults before the first
''' Calculate.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Re-entrancy guard checked by the slider, resolution and size handlers. It starts True so
    ''' that setting cb_NativeResolution.SelectedIndex in Form1_Load raises SelectedIndexChanged
    ''' without running Calculate before the defaults exist. Calculate and CalculateForCount raise it
    ''' while they assign tbar_ProjectorCount.Value, so ValueChanged does not recalculate recursively.
    ''' </summary>
    Public state_Calculate As Boolean = True

    ''' <summary>
    ''' Mirrors whether the luminance window is showing. The menu handler toggles on it, and
    ''' Form1_LocationChanged moves that window only while it is True.
    ''' </summary>
    Public LuminanceFormShown As Boolean = False

    ''' <summary>
    ''' Shared state read by every calculation, paint and print method. These are structures held in
    ''' fields, so calls such as Screen.SetAspectRatio() change the field itself. Lengths are in
    ''' metres whatever Units says; PixelSpace counts pixels.
    ''' </summary>
    Public Screen As ScreenType
    Public PixelSpace As PixelSpaceType
    Public Projector As ProjectorType

    ''' <summary>
    ''' Metres-to-feet is used for display, and the structures' _ToString methods reach it through
    ''' the Form1 default instance; feet-to-metres converts typed feet back into the stored metres.
    ''' </summary>
    Public Conv_metres_to_feet As Double = 3.2808399
    Public Conv_feet_to_metres As Double = 0.3048

    ''' <summary>
    ''' Background colours swapped in by the GotFocus and LostFocus handlers of the editable boxes.
    ''' </summary>
    Public GotFocusColor As Color = Color.Aquamarine
    Public LostFocusColor As Color = Color.White

    ''' <summary>
    ''' The enums start at 1, so a Units field still at the structure default of 0 matches no Case:
    ''' the _ToString methods return "" and Panel1_Paint draws no dimension labels until Form1_Load
    ''' sets metres.
    ''' </summary>
    Public Enum Units
        feet = 1
        metres = 2
    End Enum
    ''' <summary>
    ''' Says which of throw distance and lens ratio the user types; SetLens derives the other and
    ''' SetLensOrThrowBoxes makes its box read-only.
    ''' </summary>
    Public Enum _lens_or_throw
        lens = 1
        throw_distance = 2
    End Enum
    ''' <summary>
    ''' MinOverlap and MaxOverlap are stored as a fraction of one projector width in both cases; the
    ''' pixels type only makes the resolution handler rescale the fraction so the pixel count stays
    ''' the same.
    ''' </summary>
    Public Enum OverlapType
        percentage = 1
        pixels = 2
    End Enum

    ''' <summary>
    ''' Takes a length in metres and returns feet and inches text for the dimension labels: whole
    ''' feet by Fix, which truncates toward zero, and the leftover fraction times 12 to one decimal.
    ''' Example: 3 m becomes 9.8425 ft, so 9 feet and 0.8425 × 12 = 10.1 inches, giving 9' 10.1".
    ''' </summary>
    Public Function ImperialToString(ByVal value As Double)
        Dim strFinal As String
        Dim intFeet As Integer
        Dim decInch As Double

        value = value * Conv_metres_to_feet
        intFeet = Fix(value)
        decInch = value - intFeet
        decInch = decInch * 12
        strFinal = Fix(value) & "' " & Format(decInch, "0.0") & """"

        Return strFinal

    End Function

    ''' <summary>
    ''' Tears down the luminance and About windows, which are shown from menu items on this form.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        luminance.Dispose()
        AboutBox1.Close()
    End Sub

    ''' <summary>
    ''' Steps run in order: culture, resolution list, units, overlap limits, projector resolution,
    ''' lens-or-throw mode, then the first Calculate, which needs all of them.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim RES As ResolutionType

        ' Use culture 'en-GB' to get decimal point
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-GB")
        ' Decimal.Parse and Format throughout the form read this thread culture, so typed numbers
        ' and displayed numbers both use a point.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-GB")

        ' Each item's Description is what the combo box shows, through ResolutionType.ToString.
        With cb_NativeResolution
            .Items.Add(New ResolutionType(800, 600, "800 x 600 (4:3)"))
            .Items.Add(New ResolutionType(1024, 768, "1024 x 768 (4:3)"))
            .Items.Add(New ResolutionType(1152, 864, "1152 x 864 (4:3)"))
            .Items.Add(New ResolutionType(1280, 960, "1280 x 960 (4:3)"))
            .Items.Add(New ResolutionType(1400, 1050, "1400 x 1050 (4:3)"))
            .Items.Add(New ResolutionType(1600, 1200, "1600 x 1200 (4:3)"))
            .Items.Add(New ResolutionType(2048, 1536, "2048 x 1536 (4:3)"))
            .Items.Add(New ResolutionType(1280, 1024, "1280 x 1024 (5:4)"))
            .Items.Add(New ResolutionType(2560, 2048, "2560 x 2048 (5:4)"))
            .Items.Add(New ResolutionType(1280, 720, "1280 x 720 (16:9)"))
            .Items.Add(New ResolutionType(1366, 768, "1366 x 768 (16:9)"))
            .Items.Add(New ResolutionType(1600, 900, "1600 x 900 (16:9)"))
            .Items.Add(New ResolutionType(1920, 1080, "1920 x 1080 (16:9)"))
            .Items.Add(New ResolutionType(2048, 1152, "2048 x 1152 (16:9)"))
            ' aka Quad HDTV
            .Items.Add(New ResolutionType(3840, 2160, "3840 x 2160 (16:9)"))
            .Items.Add(New ResolutionType(1280, 800, "1280 x 800 (16:10)"))
            .Items.Add(New ResolutionType(1440, 900, "1440 x 900 (16:10)"))
            .Items.Add(New ResolutionType(1680, 1050, "1680 x 1050 (16:10)"))
            .Items.Add(New ResolutionType(1920, 1200, "1920 x 1200 (16:10)"))
            .Items.Add(New ResolutionType(2560, 1600, "2560 x 1600 (16:10)"))
            .Items.Add(New ResolutionType(2048, 1080, "2048 x 1080 (17:9)"))
            .Items.Add(New ResolutionType(4096, 2160, "4096 x 2160 (17:9)"))
            .Items.Add(New ResolutionType(800, 480, "800 x 480 (5:3)"))
            .Items.Add(New ResolutionType(1280, 768, "1280 x 768 (5:3)"))
            .Items.Add(New ResolutionType(1080, 1920, "1080 x 1920 (9:16)"))
            ' Counting from zero, index 18 is the 1920 x 1200 (16:10) entry; reordering the list
            ' changes the default.
            .SelectedIndex = 18
        End With

        ' set default unit type
        Projector.Units = Units.metres
        Screen.Units = Units.metres

        'set default minimum and maximum overlaps

        Screen.MinOverlap = 0.10416
        ' MaxOverlap 0.35 means 35 % of one image width, 672 px at 1920 wide. Calculate drops a
        ' projector when the fit-to-height overlap is above it; MinOverlap is the floor that
        ' Calculate's loop adds projectors to reach and the overlap that CalculateForCount always
        ' uses.
        Screen.MaxOverlap = 3.5 / 10

        ' Percentage type keeps these fractions unchanged when the native resolution changes.
        Screen.MinOverlapType = OverlapType.percentage
        Screen.MaxOverlapType = OverlapType.percentage

        ' The resolution is read here directly because the SelectedIndexChanged raised above was
        ' skipped. SetAspectRatio must follow both resolution fields, since Calculate derives
        ' Projector.Width from AspectRatio; for 1920 x 1200 it gives 1.6.
        RES = cb_NativeResolution.SelectedItem
        Projector.HorizontalResolution = RES.Horizontal
        Projector.VerticalResolution = RES.Vertical
        Projector.SetAspectRatio()

        ' Default to throw distance
        Projector.lens_or_throw = _lens_or_throw.throw_distance
        ' Makes tb_Throw the editable box, so the SetLens call inside Calculate parses tb_Throw
        ' for its value.
        SetLensOrThrowBoxes()


        ' The first pass reads whatever text the input boxes start with and lowers state_Calculate
        ' when it finishes, which arms the guarded handlers.
        Calculate()


    End Sub


    ''' <summary>
    ''' Form1_Load and the lensorthrow dialog call this after setting Projector.lens_or_throw.
    ''' </summary>
    Public Sub SetLensOrThrowBoxes()
        ' The typed box gets Window colour and is editable; the derived box gets Control colour
        ' and is read-only. The GotFocus and MouseUp handlers check the same mode before colouring
        ' or selecting.
        Select Case Projector.lens_or_throw
            Case _lens_or_throw.lens
                tb_Throw.ReadOnly = True
                tb_Throw.BackColor = Color.FromKnownColor(KnownColor.Control)
                tb_LensRatio.ReadOnly = False
                tb_LensRatio.BackColor = Color.FromKnownColor(KnownColor.Window)

            Case _lens_or_throw.throw_distance
                tb_Throw.ReadOnly = False
                tb_Throw.BackColor = Color.FromKnownColor(KnownColor.Window)
                tb_LensRatio.ReadOnly = True
                tb_LensRatio.BackColor = Color.FromKnownColor(KnownColor.Control)

        End Select
    End Sub

    ''' <summary>
    ''' Centre-to-centre spacing that puts the first image's left edge on the screen's left edge and
    ''' the last image's right edge on the right edge: the span Screen.Width − Projector.Width is
    ''' shared by N − 1 gaps. Example: 10 m screen, 4.8 m images, 3 projectors gives (10 − 4.8) / 2
    ''' = 2.6 m. A count of 1 or less gives 0. Projector.Width must already be set for that count;
    ''' the box shows the result in projector units.
    ''' </summary>
    Private Sub SetSeparation(ByVal _ProjectorCount As Integer)
        ' set separation
        If _ProjectorCount > 1 Then
            Projector.Separation = (Screen.Width - Projector.Width) / (_ProjectorCount - 1)
        Else
            Projector.Separation = 0
        End If
        'set label
        tb_ProjectorSeparation.Text = Projector.Separation_ToString
    End Sub
    ''' <summary>
    ''' In throw mode the typed throw is kept and the ratio becomes throw / image width; in lens
    ''' mode the typed ratio is kept and the throw becomes ratio × width. Projector.Width changes
    ''' with the count, so a new count keeps the typed value and recomputes the other. Example: 6 m
    ''' throw over a 4.8 m image gives 1.25.
    ''' </summary>
    Private Sub SetLens()
        ' set text and values for lens or throw
        Select Case Projector.lens_or_throw
            Case _lens_or_throw.throw_distance
                Dim d As Double
                ' The text is in the projector's display units; it is rewritten to two decimals
                ' and, when feet are shown, converted so ThrowDistance stays in metres.
                d = Decimal.Parse(tb_Throw.Text)
                tb_Throw.Text = Format(d, "0.00")
                Projector.ThrowDistance = d
                If Projector.Units = Units.feet Then Projector.ThrowDistance = d * Conv_feet_to_metres
                Projector.LensRatio = Projector.ThrowDistance / Projector.Width
                tb_LensRatio.Text = Format(Projector.LensRatio, "0.00")
            Case _lens_or_throw.lens
                Dim d As Double
                d = Decimal.Parse(tb_LensRatio.Text)
                tb_LensRatio.Text = Format(d, "0.00")
                Projector.LensRatio = d
                Projector.ThrowDistance = Projector.LensRatio * Projector.Width
                ' The derived throw is shown through ThrowDistance_ToString, so it appears in the
                ' current projector units.
                tb_Throw.Text = Projector.ThrowDistance_ToString

        End Select
        'refresh panel
        Panel1.Refresh()
    End Sub
    ''' <summary>
    ''' Luminance = 0.318192775 × Gain × Lumens over the image area, where Height × AspectRatio ×
    ''' Height is image width times height in square metres. Example: 3000 lm, gain 1, a 4.8 x 3 m
    ''' image: 954.58 / 14.4 = 66.29, shown as 66 and as 66.29 / 3.425 = 19.4 in the second box. It
    ''' uses Projector.Lumens, not EffLumens.
    ''' </summary>
    Public Sub SetLuminance()
        Screen.Luminance = 0.318192775 * Screen.Gain * Projector.Lumens / (Projector.Height * Projector.AspectRatio * Projector.Height)

        With luminance
            ' These boxes are written even while the luminance window is hidden;
            ' PrintDocument1_PrintPage prints their text, and Calculate and CalculateForCount read
            ' Gain back from tb_ScreenGain, so that box is where Gain is kept.
            .tb_ScreenGain.Text = Format(Screen.Gain, "0.0")
            .tb_Luminance.Text = Format(Screen.Luminance, "0")
            .tb_Luminance_fl.Text = Format(Screen.Luminance / 3.425, "0.0")
        End With

    End Sub

    ''' <summary>
    ''' Fit-to-height pass: each image is as tall as the screen, the count is the fewest images that
    ''' meet MinOverlap, and if that leaves too much overlap one projector is dropped and
    ''' CalculateForCount takes over.
    ''' </summary>
    Public Sub Calculate()

        state_Calculate = True

        Dim ScreenHeight As Double
        Dim ScreenWidth As Double

        ' get input values into real units
        'Screen height in real units
        ScreenHeight = Decimal.Parse(tb_ScreenHeight.Text)
        ' The box is rewritten to two decimals in display units, while Screen.Height is stored in
        ' metres; 9.84 ft is stored as 9.84 × 0.3048 = 2.999 m.
        tb_ScreenHeight.Text = Format(ScreenHeight, "0.00")
        Screen.Height = ScreenHeight
        If Screen.Units = Units.feet Then Screen.Height = ScreenHeight * Conv_feet_to_metres

        'Screen width in real units
        ScreenWidth = Decimal.Parse(tb_ScreenWidth.Text)
        tb_ScreenWidth.Text = Format(ScreenWidth, "0.00")
        Screen.Width = ScreenWidth
        If Screen.Units = Units.feet Then Screen.Width = ScreenWidth * Conv_feet_to_metres

        ' Both dimensions are set before the ratio is taken; the ratio is the same in feet or
        ' metres.
        Screen.SetAspectRatio()

        'Lumens and screen gain
        Projector.Lumens = Decimal.Parse(tb_Lumens.Text)
        ' Images match the screen height exactly in this pass, so nothing overshoots and effective
        ' lumens equal the rated lumens.
        Projector.EffLumens = Projector.Lumens
        Screen.Gain = Decimal.Parse(luminance.tb_ScreenGain.Text)


        'PixelSpace
        ' Based on projector height

        Projector.Height = Screen.Height
        ' Image width follows from the projector's aspect: 3 m high at 1.6 gives 4.8 m. The pixel
        ' space keeps the native vertical resolution and scales the horizontal by the screen
        ' aspect, rounded into an Integer: 1200 × 10 / 3 = 4000, shown as 4000 x 1200.
        Projector.Width = Projector.Height * Projector.AspectRatio
        PixelSpace.VerticalResolution = Projector.VerticalResolution
        PixelSpace.HorizontalResolution = PixelSpace.VerticalResolution * Screen.AspectRatio

        ' Fewest images whose widths, laid edge to edge, reach the screen width: Ceiling(10 / 4.8)
        ' = Ceiling(2.08) = 3.
        Projector.ExactCount = Math.Ceiling(Screen.Width / Projector.Width)

        'Overlap/Separation
        ' In real units

        If Projector.ExactCount > 1 Then
            ' Overlap is the excess width N × W − Screen.Width shared by N − 1 seams, as a
            ' fraction of one image width: (14.4 − 10) / 2 / 4.8 = 0.458, which is 880 px at 1920.
            ' Adding a projector raises it toward 1, so with MinOverlap below 1 the loop ends.
            ' Example with a 9.5 m screen: 2 images give 0.1 / 4.8 = 0.021, below 0.10416, so 3
            ' are tried, giving 0.510.
            Screen.Overlap = ((Projector.ExactCount * Projector.Width) - Screen.Width) / (Projector.ExactCount - 1) / Projector.Width
            Do While Screen.Overlap < Screen.MinOverlap
                Projector.ExactCount += 1

                Screen.Overlap = ((Projector.ExactCount * Projector.Width) - Screen.Width) / (Projector.ExactCount - 1) / Projector.Width

            Loop
        Else
            ' One image has no seam, so there is no overlap.
            Screen.Overlap = 0
        End If

        ' Count equal to ExactCount marks the fit-to-height state; Recalculate tests that equality
        ' to pick Calculate over CalculateForCount.
        Projector.Count = Projector.ExactCount


        ' update form ...

        ' screen aspect
        tb_ScreenAspect.Text = Format(Screen.AspectRatio, "0.00")

        ' PixelSpace
        tb_PixelSpace.Text = PixelSpace.ToString


        '% and pixel overlap
        tb_OverlapPercentage.Text = Format((Screen.Overlap * 100), "0.0")
        ' Overlap in pixels is the fraction times the native horizontal resolution.
        tb_OverlapPixels.Text = Format((Projector.HorizontalResolution * Screen.Overlap), "0")

        ' projector slider
        tb_ProjectorCount.Text = Projector.Count
        ' Maximum is set before Value because a TrackBar rejects a Value above its Maximum.
        ' Positions 0 to ExactCount − 1 map to counts 1 to ExactCount, so the slider offers fewer
        ' projectors than computed but never more.
        tbar_ProjectorCount.Maximum = Projector.ExactCount - 1
        tbar_ProjectorCount.Value = Projector.ExactCount - 1
        lbl_ProjectorExactCount.Text = Projector.ExactCount

        'disable overshoot
        gb_Overshoot.Enabled = False
        gb_Manual.Enabled = True
        gb_Blend.Enabled = True
        gb_Overlap.Enabled = True
        ' Undoes what CalculateForCount shows: plain lumens in a neutral colour and an empty
        ' effective pixel space. PrintDocument1_PrintPage prints the overshoot line only while
        ' gb_Overshoot is enabled, so the flag set above also decides the printout.
        tb_EffLumens.Text = Projector.EffLumens
        tb_EffLumens.BackColor = SystemColors.Control
        tb_Effective_PixelSpace.Text = ""


        ' Separation uses the fit-to-height count. If the max-overlap step below runs,
        ' CalculateForCount replaces it.
        SetSeparation(Projector.ExactCount)

        ' set text and values for lens or throw
        SetLens()

        'set and display luminance
        SetLuminance()

        'manually set projector_count so that we are not exceeding maximum overlap
        If Screen.Overlap > Screen.MaxOverlap Then
            ' Overlap above MaxOverlap means one projector too many. Step down one and let
            ' CalculateForCount enlarge the images until only MinOverlap remains. With the defaults
            ' (10 x 3 m screen, 1920 x 1200): 3 projectors overlap 0.458 > 0.35, so 2 are used.
            Projector.ExactCount -= 1
            ' Count is set equal to the reduced ExactCount, so a later Recalculate runs Calculate
            ' again, which repeats this step-down rather than keeping CalculateForCount's result.
            Projector.Count = Projector.ExactCount
            tb_ProjectorCount.Text = Projector.Count
            tbar_ProjectorCount.Maximum = Projector.ExactCount - 1
            tbar_ProjectorCount.Value = Projector.ExactCount - 1
            lbl_ProjectorExactCount.Text = Projector.ExactCount

            ' Slider value + 1 is the reduced count just stored.
            CalculateForCount(tbar_ProjectorCount.Value + 1)

        End If


        ' CalculateForCount has already lowered the guard if it ran; nothing after it here writes
        ' to guarded controls.
        state_Calculate = False

        'refresh panel
        Panel1.Refresh()

    End Sub
    ''' <summary>
    ''' Fixed-count pass: the overlap is pinned at MinOverlap and each image is scaled so N images
    ''' with N − 1 such seams span the screen width exactly. Heights follow the projector aspect and
    ''' may exceed the screen height, which is reported as overshoot. The slider, Recalculate and
    ''' Calculate's step-down call it.
    ''' </summary>
    Public Sub CalculateForCount(ByVal _ProjectorCount As Integer)
        ' Screen aspect ratio
        ' PixelSpace
        '% and pixel overlap
        'projector slider
        'projector if specified

        state_Calculate = True

        Projector.Count = _ProjectorCount
        Screen.Overlap = Screen.MinOverlap
        ' Total pixels across the array, counting each shared seam once: N × res − (N − 1) ×
        ' overlap × res. Example: 2 × 1920 − 0.10416 × 1920 = 3640.01, stored as 3640.
        ' PixelSpace.VerticalResolution is not touched here, so it keeps the value Calculate set.
        PixelSpace.HorizontalResolution = Projector.HorizontalResolution * Projector.Count - Screen.Overlap * Projector.HorizontalResolution * (Projector.Count - 1)

        'update PixelSpace
        tb_PixelSpace.Text = PixelSpace.ToString

        'update overlap pixels and percentage
        tb_OverlapPixels.Text = Format((Projector.HorizontalResolution * Screen.Overlap), "0")
        tb_OverlapPercentage.Text = Format((Screen.Overlap * 100), "0.0")
        ' With one projector there is no seam, so the overlap controls are disabled.
        If Projector.Count = 1 Then
            gb_Overlap.Enabled = False
        Else
            gb_Overlap.Enabled = True
        End If


        ' now get projector width, height
        ' population height by default
        Projector.Width = Projector.HorizontalResolution / PixelSpace.HorizontalResolution * Screen.Width
        Projector.Height = Projector.Width / Projector.AspectRatio

        ' Separation must follow the new width; for the example it is 4.725 m.
        SetSeparation(Projector.Count)

        ' set text and values for lens or throw
        SetLens()

        'enable overshoot
        gb_Overshoot.Enabled = True
        Dim PixelSpaceVertical As Integer
        ' Vertical pixel space from the screen aspect, rounded into an Integer: 3640 / (10 / 3) =
        ' 1092, shown as 3640 x 1092.
        PixelSpaceVertical = PixelSpace.HorizontalResolution / Screen.AspectRatio
        tb_Effective_PixelSpace.Text = PixelSpace.HorizontalResolution.ToString & " x " & PixelSpaceVertical.ToString

        'lumens
        Projector.Lumens = Decimal.Parse(tb_Lumens.Text)

        ' effective lumens
        Dim OverShoot As Double
        ' Overshoot is the share of image height that falls outside the screen: (3.297 − 3) /
        ' 3.297 = 0.090, so effective lumens are 0.91 of the rated lumens.
        OverShoot = (Projector.Height - Screen.Height) / Projector.Height
        Projector.EffLumens = Projector.Lumens * (1 - OverShoot)

        tb_EffLumens.Text = Format((Projector.EffLumens), "0")
        Screen.Gain = Decimal.Parse(luminance.tb_ScreenGain.Text)

        'set and display luminance
        SetLuminance()

        'Set color representative of over or under shooting
        Dim overshoot_green As Double = 0.25
        Dim overshoot_red As Double = 0.5

        ' Above 0.5 turns the box red, below 0.25 green, and anything from 0.25 to 0.5 inclusive
        ' yellow; the three-argument FromArgb is an opaque RGB colour.
        If OverShoot > overshoot_red Then
            tb_EffLumens.BackColor = Color.FromArgb(255, 255, 0, 0)
        ElseIf OverShoot < overshoot_green Then
            tb_EffLumens.BackColor = Color.FromArgb(255, 0, 255, 0)
        Else
            tb_EffLumens.BackColor = Color.FromArgb(255, 255, 0)
        End If

        ' Lowered before the repaint so the form's handlers respond to the user again.
        state_Calculate = False

        'refresh panel
        Panel1.Refresh()

    End Sub

    ''' <summary>
    ''' Loads an image into PictureBox1, which Panel1_Paint positions and sizes over the drawn
    ''' screen rectangle.
    ''' </summary>
    Private Sub LoadBackgroundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBackgroundToolStripMenuItem.Click

        OpenFileDialog1.Title = "Open background image..."
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Image files (*.jpg, *.gif, *.bmp, *.png)|*.jpg;*.gif;*.bmp;*.png|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        If (OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
            Dim b As Bitmap

            Try
                b = New Bitmap(OpenFileDialog1.FileName)
                ' The new image is assigned before the old one is disposed, so the picture box
                ' never holds a disposed image.
                Dim previous As Image = PictureBox1.Image
                PictureBox1.Image = b
                If previous IsNot Nothing Then previous.Dispose()
                ' StretchImage makes any picture fill the screen-shaped box, whatever its own
                ' aspect.
                PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
                PictureBox1.Visible = True
            Catch ex As Exception
                ' If the file cannot be opened the previous image stays in place.
                MsgBox("Could not open file.", MsgBoxStyle.Critical, "Error")
            End Try


        End If

    End Sub

    ''' <summary>
    ''' Only hides the picture; the image stays loaded until the next load replaces and disposes it.
    ''' </summary>
    Private Sub ClearBackgroundImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearBackgroundImageToolStripMenuItem.Click
        PictureBox1.Visible = False


    End Sub

    ''' <summary>
    ''' Modal, so the mode change made in that dialog is complete when this returns.
    ''' </summary>
    Private Sub LensRatioThrowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LensRatioThrowToolStripMenuItem.Click
        'show lens-or-throw form
        lensorthrow.ShowDialog()

    End Sub

    Private Sub SetOverlapsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetOverlapsToolStripMenuItem.Click
        'show overlap form
        Overlaps.ShowDialog()

    End Sub
    ''' <summary>
    ''' Shown modeless; Form1_FormClosed closes it.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub
    Private Sub HelpContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpContentsToolStripMenuItem.Click
        Help.ShowDialog()
    End Sub
    ''' <summary>
    ''' The dialog edits PrintDocument1's settings directly because it is assigned as the dialog's
    ''' document.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' http://www.startvbdotnet.com/ebooks/printing.aspx

        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Forces portrait each time, so the landscape swap in PrintDocument1_PrintPage is
            ' skipped on this path. Failures raised during Print, including from the PrintPage
            ' handler, end in the message box.
            PrintDocument1.DefaultPageSettings.Landscape = False
            Try
                PrintDocument1.Print()
            Catch ex As Exception
                MsgBox("Could not print. Check printer settings.", MsgBoxStyle.Critical, "Error")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Toggles the luminance window; the menu item is bold while it is showing.
    ''' </summary>
    Private Sub LuminanceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LuminanceToolStripMenuItem.Click

        Select Case LuminanceFormShown

            Case True
                luminance.Hide()
                LuminanceFormShown = False
                LuminanceToolStripMenuItem.Font = New Font("Tahoma", 8.25, FontStyle.Regular)

            Case False
                ' The window is shown before being placed, then set against this form's right
                ' edge, top aligned; Me.Activate hands focus back to this form.
                luminance.Show()
                luminance.ShowInTaskbar = False

                ' get position within BlendCalc form ...
                Dim Blendcalc_location As Point
                Blendcalc_location = Me.Location

                luminance.Location = New Point(Blendcalc_location.X + Me.Width, Blendcalc_location.Y)
                Me.Activate()

                LuminanceFormShown = True
                LuminanceToolStripMenuItem.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
                ' Refreshes the luminance boxes with the current values as the window appears.
                SetLuminance()


        End Select

    End Sub
    ''' <summary>
    ''' Keeps the luminance window docked to the right edge while this form moves.
    ''' </summary>
    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        If LuminanceFormShown = True Then
            ' get position within BlendCalc form ...
            Dim Blendcalc_location As Point
            Blendcalc_location = Me.Location

            luminance.Location = New Point(Blendcalc_location.X + Me.Width, Blendcalc_location.Y)

        End If
    End Sub

    ''' <summary>
    ''' Stored values are already in metres, so switching units only rewrites the text; nothing is
    ''' recalculated. The guard is raised while the boxes change, and the repaint redraws dimension
    ''' labels in the new units. Clicking the unit already selected does nothing.
    ''' </summary>
    Private Sub rb_Screen_metres_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_Screen_metres.Click

        If Screen.Units = Units.feet Then
            state_Calculate = True

            Screen.Units = Units.metres

            tb_ScreenWidth.Text = Screen.Width_ToString
            tb_ScreenHeight.Text = Screen.Height_ToString


            state_Calculate = False
            Panel1.Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the metres handler: a 3 m height is rewritten as 9.84.
    ''' </summary>
    Private Sub rb_Screen_feet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_Screen_feet.Click

        If Screen.Units = Units.metres Then
            state_Calculate = True
            Screen.Units = Units.feet
            tb_ScreenWidth.Text = Screen.Width_ToString
            tb_ScreenHeight.Text = Screen.Height_ToString
            state_Calculate = False
            Panel1.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Only the separation and throw boxes carry projector units; the lens ratio has none.
    ''' </summary>
    Private Sub rb_Projector_metres_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_Projector_metres.Click
        If Projector.Units = Units.feet Then
            state_Calculate = True
            Projector.Units = Units.metres
            tb_ProjectorSeparation.Text = Projector.Separation_ToString
            tb_Throw.Text = Projector.ThrowDistance_ToString

            state_Calculate = False
            Panel1.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Mirror of rb_Projector_metres_Click for feet.
    ''' </summary>
    Private Sub rb_Projector_feet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_Projector_feet.Click
        If Projector.Units = Units.metres Then
            state_Calculate = True
            Projector.Units = Units.feet

            tb_ProjectorSeparation.Text = Projector.Separation_ToString

            tb_Throw.Text = Projector.ThrowDistance_ToString

            state_Calculate = False
            Panel1.Refresh()

        End If
    End Sub


    ''' <summary>
    ''' Skipped while state_Calculate is raised, which covers the SelectedIndex set in Form1_Load.
    ''' </summary>
    Private Sub cb_NativeResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_NativeResolution.SelectedIndexChanged
        ' when projector native PixelSpace changes ...
        'recalculate PixelSpace, maximum overlap ... 

        'In Real units, not pixels .. unless projector and screen have same pixel dimensions

        Dim Resolution As ResolutionType
        Dim OldHorizontalResolution As Integer


        If state_Calculate = False Then
            OldHorizontalResolution = Projector.HorizontalResolution

            Resolution = cb_NativeResolution.SelectedItem
            Projector.HorizontalResolution = Resolution.Horizontal
            Projector.VerticalResolution = Resolution.Vertical
            Projector.SetAspectRatio()

            ' sort out overlaps expressed in pixels, not percentage
            If Screen.MaxOverlapType = OverlapType.pixels Then
                ' Keeps a pixel-type overlap at the same pixel count: 0.1 at 1920 is 192 px, and
                ' 0.1 × 1920 / 1280 = 0.15 gives 0.15 × 1280 = 192 px at 1280.
                Screen.MaxOverlap = Screen.MaxOverlap * OldHorizontalResolution / Projector.HorizontalResolution
            End If
            If Screen.MinOverlapType = OverlapType.pixels Then
                Screen.MinOverlap = Screen.MinOverlap * OldHorizontalResolution / Projector.HorizontalResolution
            End If

            ' Always a full fit-to-height pass, so a count picked on the slider is replaced by the
            ' computed one.
            Calculate()
        End If

    End Sub

    Private Sub tbar_ProjectorCount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbar_ProjectorCount.ValueChanged

        ' Slider value + 1 is the chosen count. The computed count gets the full fit-to-height
        ' pass, which may itself fall back to CalculateForCount; any other count goes straight to
        ' CalculateForCount.
        If state_Calculate = False Then
            'set projector label to slider value
            tb_ProjectorCount.Text = tbar_ProjectorCount.Value + 1
            If tbar_ProjectorCount.Value + 1 = Projector.ExactCount Then
                Calculate()
            Else
                CalculateForCount(tbar_ProjectorCount.Value + 1)
            End If


        End If

    End Sub
    ''' <summary>
    ''' Selects the whole text on click, so the next keystroke replaces the value.
    ''' </summary>
    Private Sub tb_ScreenWidth_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ScreenWidth.MouseUp
        sender.SelectAll()
    End Sub
    ''' <summary>
    ''' The lens-ratio and throw boxes select only while they are the typed box.
    ''' </summary>
    Private Sub tb_LensRatio_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tb_LensRatio.MouseUp
        If Projector.lens_or_throw = _lens_or_throw.lens Then
            sender.SelectAll()
        End If

    End Sub

    Private Sub tb_ScreenHeight_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ScreenHeight.MouseUp
        sender.SelectAll()
    End Sub

    Private Sub tb_Throw_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Throw.MouseUp
        If Projector.lens_or_throw = _lens_or_throw.throw_distance Then
            sender.SelectAll()
        End If

    End Sub

    Private Sub tb_Lumens_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Lumens.MouseUp
        sender.SelectAll()
    End Sub
    ''' <summary>
    ''' Highlights the box while it has focus.
    ''' </summary>
    Private Sub tb_Lumens_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Lumens.GotFocus
        tb_Lumens.BackColor = GotFocusColor
    End Sub
    ''' <summary>
    ''' Invalid text falls back to the stored lumens, and a negative number is replaced by the
    ''' stored value formatted without decimals. Comparing the text with 0 converts it to a number.
    ''' </summary>
    Private Sub tb_Lumens_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Lumens.LostFocus
        Dim d As Decimal

        Try
            d = Decimal.Parse(tb_Lumens.Text)
        Catch ex As Exception
            tb_Lumens.Text = Projector.Lumens
        End Try

        If tb_Lumens.Text < 0 Then tb_Lumens.Text = Format(Projector.Lumens, "0")

        tb_Lumens.BackColor = LostFocusColor

        ' Recalculate keeps a slider-chosen count instead of resetting it.
        Recalculate()

    End Sub

    ''' <summary>
    ''' Count different from ExactCount means the user picked a count on the slider, so that count
    ''' is recalculated; otherwise the fit-to-height pass runs.
    ''' </summary>
    Public Sub Recalculate()
        If Projector.Count = Projector.ExactCount Then
            Calculate()
        Else
            CalculateForCount(Projector.Count)
        End If
    End Sub
    ''' <summary>
    ''' Colours the box only when lens ratio is the typed value.
    ''' </summary>
    Private Sub tb_LensRatio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_LensRatio.GotFocus
        If Projector.lens_or_throw = _lens_or_throw.lens Then
            tb_LensRatio.BackColor = GotFocusColor
        End If

    End Sub
    ''' <summary>
    ''' Invalid text falls back to the stored ratio, written unformatted. In lens mode the ratio is
    ''' clamped to 0.1–20 and written back as text, then SetLens parses it; only SetLens runs
    ''' because the ratio changes the throw, not the count or image sizes.
    ''' </summary>
    Private Sub tb_LensRatio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_LensRatio.LostFocus
        Dim d As Decimal

        Try
            d = Decimal.Parse(tb_LensRatio.Text)
        Catch ex As Exception
            tb_LensRatio.Text = Projector.LensRatio
        End Try

        If Projector.lens_or_throw = _lens_or_throw.lens Then
            tb_LensRatio.BackColor = LostFocusColor
            If tb_LensRatio.Text < 0.1 Then tb_LensRatio.Text = 0.1
            If tb_LensRatio.Text > 20 Then tb_LensRatio.Text = 20
            SetLens()
        End If

    End Sub
    Private Sub tb_ScreenWidth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ScreenWidth.GotFocus
        tb_ScreenWidth.BackColor = GotFocusColor

    End Sub
    ''' <summary>
    ''' Text that ImperialClass recognises switches the screen to feet first: the height box is
    ''' rewritten in feet and the feet radio button checked. Units change before the radio button,
    ''' so the radio handlers' guard would skip anyway. The width box then gets feet_total.
    ''' </summary>
    Private Sub tb_ScreenWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ScreenWidth.LostFocus
        Dim d As Decimal
        Dim screen_feet As ImperialClass

        screen_feet = New ImperialClass(tb_ScreenWidth.Text)
        If screen_feet.IsImperial Then
            If Screen.Units = Units.metres Then
                Screen.Units = Units.feet

                tb_ScreenHeight.Text = Screen.Height_ToString
                rb_Screen_feet.Checked = True
            End If
            tb_ScreenWidth.Text = screen_feet.feet_total

        End If

        Try
            ' Unparsable text is replaced by the stored width in the current units.
            d = Decimal.Parse(tb_ScreenWidth.Text)
        Catch ex As Exception
            tb_ScreenWidth.Text = Screen.Width_ToString
        End Try

        tb_ScreenWidth.BackColor = LostFocusColor

        ' Values outside 1–1000 in display units restore the previous width.
        If tb_ScreenWidth.Text < 1 Then tb_ScreenWidth.Text = Screen.Width_ToString
        If tb_ScreenWidth.Text > 1000 Then tb_ScreenWidth.Text = Screen.Width_ToString

        If state_Calculate = False Then
            ' A full Calculate, not Recalculate, so a slider-chosen count is replaced by the
            ' computed one.
            Calculate()
        End If

        Panel1.Refresh()

    End Sub


    Private Sub tb_ScreenHeight_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ScreenHeight.GotFocus

        tb_ScreenHeight.BackColor = GotFocusColor

    End Sub
    ''' <summary>
    ''' Same steps as tb_ScreenWidth_LostFocus, with the roles of width and height swapped.
    ''' </summary>
    Private Sub tb_ScreenHeight_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ScreenHeight.LostFocus
        Dim d As Decimal
        Dim screen_feet As ImperialClass

        screen_feet = New ImperialClass(tb_ScreenHeight.Text)
        If screen_feet.IsImperial Then
            If Screen.Units = Units.metres Then
                Screen.Units = Units.feet

                tb_ScreenWidth.Text = Screen.Width_ToString
                rb_Screen_feet.Checked = True
            End If
            tb_ScreenHeight.Text = screen_feet.feet_total

        End If

        Try
            d = Decimal.Parse(tb_ScreenHeight.Text)
        Catch ex As Exception
            tb_ScreenHeight.Text = Screen.Height_ToString
        End Try

        tb_ScreenHeight.BackColor = LostFocusColor

        If tb_ScreenHeight.Text < 1 Then tb_ScreenHeight.Text = Screen.Height_ToString
        If tb_ScreenHeight.Text > 1000 Then tb_ScreenHeight.Text = Screen.Height_ToString

        If state_Calculate = False Then
            Calculate()
        End If

        Panel1.Refresh()


    End Sub

    Private Sub tb_Throw_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Throw.GotFocus
        If Projector.lens_or_throw = _lens_or_throw.throw_distance Then
            tb_Throw.BackColor = GotFocusColor
        End If

    End Sub
    ''' <summary>
    ''' Imperial text switches the projector to feet and rewrites the separation box before the
    ''' throw box gets feet_total.
    ''' </summary>
    Private Sub tb_Throw_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Throw.LostFocus

        Dim d As Decimal
        Dim throw_feet As ImperialClass

        throw_feet = New ImperialClass(tb_Throw.Text)
        If throw_feet.IsImperial Then
            If Projector.Units = Units.metres Then
                Projector.Units = Units.feet

                tb_ProjectorSeparation.Text = Projector.Separation_ToString

                rb_Projector_feet.Checked = True
            End If
            tb_Throw.Text = throw_feet.feet_total

        End If


        Try
            d = Decimal.Parse(tb_Throw.Text)
        Catch ex As Exception
            tb_Throw.Text = Projector.ThrowDistance_ToString
        End Try
        ' Colouring, the 1–1000 range check and SetLens apply only when throw is the typed value;
        ' SetLens converts the feet text back to metres.
        If Projector.lens_or_throw = _lens_or_throw.throw_distance Then
            tb_Throw.BackColor = LostFocusColor

            If tb_Throw.Text < 1 Then tb_Throw.Text = Projector.ThrowDistance_ToString
            If tb_Throw.Text > 1000 Then tb_Throw.Text = Projector.ThrowDistance_ToString
            SetLens()
        End If

        Panel1.Refresh()


    End Sub
    Private Sub tb_ScreenHeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_ScreenHeight.KeyPress
        Dim insertString As String

        ' Every keystroke is refused first and let through only if the resulting text is numeric
        ' or ImperialClass accepts it. The candidate is the current text with the character
        ' appended at the end, whatever the caret position or selection. Control keys add nothing,
        ' so Backspace passes only when the current text already passes. Enter moves focus to the
        ' slider, which raises LostFocus and commits the value.
        e.Handled = True
        insertString = sender.Text()


        If (Char.IsControl(e.KeyChar)) Then

            ' return
            If e.KeyChar = vbCr Then tbar_ProjectorCount.Focus()


        Else

            ' concatenate text
            insertString = insertString & e.KeyChar

        End If

        ' Check whether the value of e.KeyChar is a digit... 
        ' or feet and inches symbol
        ' and not some other character that did not result from a keypress,
        ' such as the insertion from pasting the clipboard.

        If ((IsNumeric(insertString))) Then
            e.Handled = False
            Exit Sub
        End If

        Dim imp As New ImperialClass(insertString)

        If imp.IsImperial Then
            e.Handled = False
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same filter as tb_ScreenHeight_KeyPress.
    ''' </summary>
    Private Sub tb_ScreenWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_ScreenWidth.KeyPress
        Dim insertString As String

        e.Handled = True
        insertString = sender.Text()


        If (Char.IsControl(e.KeyChar)) Then

            ' return
            If e.KeyChar = vbCr Then tbar_ProjectorCount.Focus()


        Else

            ' concatenate text
            insertString = insertString & e.KeyChar

        End If

        ' Check whether the value of e.KeyChar is a digit... or feet and inches,
        ' and not some other character that did not result from a keypress, 
        ' such as the insertion from pasting the clipboard.
        If ((IsNumeric(insertString))) Then
            e.Handled = False
            Exit Sub
        End If

        Dim imp As New ImperialClass(insertString)

        If imp.IsImperial Then
            e.Handled = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same filter as tb_ScreenHeight_KeyPress, so feet-and-inches text is accepted for the throw.
    ''' </summary>
    Private Sub tb_Throw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_Throw.KeyPress
        Dim insertString As String

        e.Handled = True
        insertString = sender.Text()


        If (Char.IsControl(e.KeyChar)) Then

            ' return
            If e.KeyChar = vbCr Then tbar_ProjectorCount.Focus()


        Else

            ' concatenate text
            insertString = insertString & e.KeyChar

        End If

        ' Check whether the value of e.KeyChar is a digit... or feet and inches
        ' and not some other character that did not result from a keypress,
        ' such as the insertion from pasting the clipboard.
        If ((IsNumeric(insertString))) Then
            e.Handled = False
            Exit Sub
        End If


        Dim imp As New ImperialClass(insertString)

        If imp.IsImperial Then
            e.Handled = False
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Numbers only; a ratio has no feet-and-inches form.
    ''' </summary>
    Private Sub tb_LensRatio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_LensRatio.KeyPress
        Dim insertString As String

        e.Handled = True
        insertString = sender.Text()

        If (Char.IsControl(e.KeyChar)) Then

            ' return
            If e.KeyChar = vbCr Then tbar_ProjectorCount.Focus()


        Else

            ' concatenate text
            insertString = insertString & e.KeyChar

        End If


        If ((IsNumeric(insertString))) Then
            e.Handled = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Numbers only; lumens have no unit form.
    ''' </summary>
    Private Sub tb_Lumens_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_Lumens.KeyPress
        Dim insertString As String

        e.Handled = True
        insertString = sender.Text()

        If (Char.IsControl(e.KeyChar)) Then

            ' return
            If e.KeyChar = vbCr Then tbar_ProjectorCount.Focus()


        Else

            ' concatenate text
            insertString = insertString & e.KeyChar

        End If


        If ((IsNumeric(insertString))) Then
            e.Handled = False
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Draws the diagram: the screen rectangle, each projected image as a grey rectangle with lines
    ''' from its bottom corners down to a projector icon on a base line, separation labels, and
    ''' screen and throw dimensions. It draws on a Graphics from CreateGraphics, disposed at the
    ''' end.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim gr As Graphics = Panel1.CreateGraphics()
        Dim linePen As New Pen(Color.Gray)
        Dim framePen As New Pen(Color.Black, 2)

        Dim PanelHeight As Integer = Panel1.Size.Height
        Dim PanelWidth As Integer = Panel1.Size.Width
        Dim MarginSides As Integer = 30
        Dim MarginTopBottom As Integer = 30
        Const PadBottom As Integer = 48
        ' The projector icons sit 48 px above the panel bottom.
        Dim ProjectorBaseY As Integer = PanelHeight - PadBottom

        ' Limit on drawn image height: three fifths of the panel height plus the top margin; 400
        ' px of panel gives 270.
        Dim ProjectorMaxHeight As Integer = PanelHeight * (3 / 5) + MarginTopBottom

        ' First the screen fills the panel width inside 30 px side margins: 600 px of panel and a
        ' 10 m screen give 540 / 10 = 54 px per metre.
        Dim RenderScale As Double = (PanelWidth - 2 * MarginSides) / Screen.Width

        Dim ScreenMarginX As Integer = MarginSides
        Dim ProjectorMarginY As Integer = MarginTopBottom
        Dim ScreenMarginY As Integer = MarginTopBottom

        Dim ScreenWidthRenderPixel As Integer = RenderScale * Screen.Width
        Dim ScreenHeightRenderPixel As Integer = RenderScale * Screen.Height

        Dim ProjectorHeightRenderPixel As Integer = RenderScale * Projector.Height
        Dim ProjectorWidthRenderPixel As Integer = RenderScale * Projector.Width
        Dim ProjectorSeparationRenderPixel As Integer = RenderScale * Projector.Separation

        'vertically center screen if projector is higher than screen
        If Projector.Height > Screen.Height Then
            ' A taller image starts at the top margin and the screen is centred against it: a
            ' 3.297 m image at 54 px/m is 178 px, the 3 m screen 162 px, so the screen moves down
            ' 8 px.
            ScreenMarginY = MarginTopBottom + (ProjectorHeightRenderPixel - ScreenHeightRenderPixel) / 2
        End If

        'scale all by pixels if projector height greater than projector + lens pane
        If (Projector.Height * RenderScale) > ProjectorMaxHeight Then
            ' When the image would be taller than the limit, everything is rescaled so the image
            ' height equals the limit.
            RenderScale = ProjectorMaxHeight / Projector.Height

            ScreenWidthRenderPixel = RenderScale * Screen.Width
            ScreenHeightRenderPixel = RenderScale * Screen.Height

            ProjectorHeightRenderPixel = RenderScale * Projector.Height
            ProjectorWidthRenderPixel = RenderScale * Projector.Width
            ProjectorSeparationRenderPixel = RenderScale * Projector.Separation


            ' After the rescale the screen is narrower than the panel, so it is centred
            ' horizontally and its vertical centring recomputed.
            ScreenMarginX = MarginSides + (PanelWidth - 2 * MarginSides - ScreenWidthRenderPixel) / 2
            ScreenMarginY = MarginTopBottom + (ProjectorHeightRenderPixel - ScreenHeightRenderPixel) / 2
            ProjectorMarginY = MarginTopBottom
        End If

        ' Keeps the background picture exactly over the drawn screen rectangle.
        PictureBox1.Location = New Point(ScreenMarginX, ScreenMarginY)
        PictureBox1.Width = ScreenWidthRenderPixel
        PictureBox1.Height = ScreenHeightRenderPixel

        ' Draw projector positions ...
        '..............................................................................................

        Dim Pj_x1 As Integer
        Dim Pj_CenterX As Integer
        Dim Pj_LeftX, Pj_RightX As Integer

        Pj_CenterX = ScreenMarginX + ScreenWidthRenderPixel / 2

        ' A single projector is centred under the screen.
        If Projector.Count = 1 Then
            'Calculate leftmost projector X position, Y position same for all projectors ...
            Pj_LeftX = ScreenMarginX + ScreenWidthRenderPixel / 2 - ProjectorWidthRenderPixel / 2

            DrawProjector(gr, Pj_CenterX, ProjectorBaseY)

            gr.DrawRectangle(linePen, New Rectangle(Pj_LeftX, ProjectorMarginY, _
                                                   ProjectorWidthRenderPixel, _
                                                    ProjectorHeightRenderPixel))

            gr.DrawLine(linePen, Pj_LeftX, ProjectorMarginY + ProjectorHeightRenderPixel, _
                             Pj_CenterX, ProjectorBaseY)
            gr.DrawLine(linePen, Pj_LeftX + ProjectorWidthRenderPixel, ProjectorMarginY + ProjectorHeightRenderPixel, _
                             Pj_CenterX, ProjectorBaseY)

        Else
            For Projector_index = 0 To Projector.Count - 1
                ' Projector i stands half an image width in from the screen's left edge plus i
                ' separations. Example at 54 px/m: images 285 px wide and 255 px apart put centres
                ' near 172 and 427, so the second image's right edge lands near 570, the screen's
                ' right edge.
                Pj_x1 = ScreenMarginX + (ProjectorWidthRenderPixel / 2) + (Projector_index * ProjectorSeparationRenderPixel)
                DrawProjector(gr, Pj_x1, ProjectorBaseY)
                Pj_LeftX = Pj_x1 - (ProjectorWidthRenderPixel / 2)
                Pj_RightX = Pj_x1 + (ProjectorWidthRenderPixel / 2)

                gr.DrawLine(linePen, Pj_LeftX, ProjectorHeightRenderPixel + ProjectorMarginY, _
                                 Pj_x1, ProjectorBaseY)
                gr.DrawLine(linePen, Pj_RightX, ProjectorHeightRenderPixel + ProjectorMarginY, _
                                 Pj_x1, ProjectorBaseY)


                gr.DrawRectangle(linePen, New Rectangle(Pj_LeftX, ProjectorMarginY, _
                                                          ProjectorWidthRenderPixel, _
                                                          ProjectorHeightRenderPixel))

                ' Each separation label spans from one projector to the next, so none is drawn
                ' after the last.
                If Projector_index <> Projector.Count - 1 Then
                    Select Case Projector.Units
                        Case Units.metres
                            DrawHDimensionLine(gr, Format(Projector.Separation, "0.00") & "m", Pj_x1, ProjectorBaseY - 10, ProjectorSeparationRenderPixel)

                        Case Units.feet
                            DrawHDimensionLine(gr, ImperialToString(Projector.Separation), Pj_x1, ProjectorBaseY - 10, ProjectorSeparationRenderPixel)
                    End Select


                End If

            Next
        End If

        ' Screen height is dimensioned 16 px left of the screen, and width 15 px from the panel
        ' top.
        Select Case Screen.Units
            Case Units.metres
                DrawVDimensionLine(gr, Format(Screen.Height, "0.00") & "m", ScreenMarginX - 16, ScreenMarginY, ScreenHeightRenderPixel)
                DrawHDimensionLine(gr, Format(Screen.Width, "0.00") & "m", ScreenMarginX, MarginTopBottom / 2, ScreenWidthRenderPixel)
            Case Units.feet
                DrawVDimensionLine(gr, ImperialToString(Screen.Height), ScreenMarginX - 16, ScreenMarginY, ScreenHeightRenderPixel)
                DrawHDimensionLine(gr, ImperialToString(Screen.Width), ScreenMarginX, MarginTopBottom / 2, ScreenWidthRenderPixel)
        End Select

        ' The throw dimension runs right of the screen, from the screen's bottom to 10 px past the
        ' projector base line.
        Select Case Projector.Units
            Case Units.metres
                DrawVDimensionLine(gr, Format(Projector.ThrowDistance, "0.00") & "m", ScreenWidthRenderPixel + ScreenMarginX + MarginSides / 2, ScreenMarginY + ScreenHeightRenderPixel, ProjectorBaseY - ScreenHeightRenderPixel - ScreenMarginY + 10)
            Case Units.feet
                DrawVDimensionLine(gr, ImperialToString(Projector.ThrowDistance), ScreenWidthRenderPixel + ScreenMarginX + MarginSides / 2, ScreenMarginY + ScreenHeightRenderPixel, ProjectorBaseY - ScreenHeightRenderPixel - ScreenMarginY + 10)
        End Select

        ' The screen frame is drawn last so it lies over the projection rectangles.
        gr.DrawRectangle(framePen, New Rectangle(ScreenMarginX, ScreenMarginY, ScreenWidthRenderPixel, ScreenHeightRenderPixel))

        linePen.Dispose()
        framePen.Dispose()
        gr.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a dashed vertical dimension with arrowheads at both ends, short dashed ticks across
    ''' each end, and the label written vertically at the middle.
    ''' </summary>
    Private Sub DrawVDimensionLine(ByRef gr As Graphics, ByVal str As String, ByVal x1 As Integer, ByVal y1 As Integer, ByVal len As Integer)
        Const ah = 3
        Const dimsize = 1
        Dim BackColor As Color = Panel1.BackColor

        Const padding As Integer = 8

        Dim Pen As New Pen(Color.Black, dimsize)
        Pen.EndCap = System.Drawing.Drawing2D.LineCap.Custom
        Pen.CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(ah, ah, True)
        Pen.StartCap = System.Drawing.Drawing2D.LineCap.Custom
        Pen.CustomStartCap = New System.Drawing.Drawing2D.AdjustableArrowCap(ah, ah, True)
        Pen.DashStyle = Drawing.Drawing2D.DashStyle.Dash

        Dim pen2 As New Pen(Color.Black, dimsize)
        pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dash

        ' Text is measured horizontally but drawn vertically, so the measured height fixes the
        ' label's x extent and the measured width its y extent.
        Dim fontSizeF As SizeF = gr.MeasureString(str, Me.Font)
        Dim strbkBrush As SolidBrush = New SolidBrush(BackColor)
        Dim format As New StringFormat()

        gr.DrawLine(Pen, x1, y1, x1, y1 + len)
        gr.DrawLine(pen2, x1 - padding, y1, x1 + padding + 2, y1)
        gr.DrawLine(pen2, x1 - padding, y1 + len, x1 + padding + 2, y1 + len)

        format.FormatFlags = StringFormatFlags.DirectionVertical

        ' When the label does not fit within len − 10 in either direction, it is drawn beside the
        ' line without a background; otherwise a patch in the panel's colour blanks the dashes
        ' behind it.
        If fontSizeF.Height > len - 10 Or fontSizeF.Width > len - 10 Then
            gr.DrawString(str, Me.Font, Brushes.Black, x1 - fontSizeF.Height / 1.6 - 6, y1 + len / 2 - _
                                    fontSizeF.Width / 2, format)
        Else
            gr.FillRectangle(strbkBrush, New Rectangle(x1 - fontSizeF.Height / 2, y1 + len / 2 - _
                                    fontSizeF.Width / 2, fontSizeF.Height, fontSizeF.Width))

            gr.DrawString(str, Me.Font, Brushes.Black, x1 - fontSizeF.Height / 1.6, y1 + len / 2 - _
                      fontSizeF.Width / 2, format)
        End If

        Pen.Dispose()
        pen2.Dispose()
        strbkBrush.Dispose()
        format.Dispose()

    End Sub
    ''' <summary>
    ''' Horizontal counterpart of DrawVDimensionLine; a label that does not fit is raised 6 px above
    ''' the line instead of sitting on it.
    ''' </summary>
    Private Sub DrawHDimensionLine(ByRef gr As Graphics, ByVal str As String, ByVal x1 As Integer, ByVal y1 As Integer, ByVal len As Integer)
        Const ah = 3
        Const dimsize = 1
        Dim BackColor As Color = Panel1.BackColor

        Const padding As Integer = 8

        '' REFERENCE
        '' http://www.codeproject.com/KB/GDI-plus/ExploringGDIPlus_part2.aspx

        Dim Pen As New Pen(Color.Black, dimsize)
        Pen.EndCap = System.Drawing.Drawing2D.LineCap.Custom
        Pen.CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(ah, ah, True)
        Pen.StartCap = System.Drawing.Drawing2D.LineCap.Custom
        Pen.CustomStartCap = New System.Drawing.Drawing2D.AdjustableArrowCap(ah, ah, True)
        Pen.DashStyle = Drawing.Drawing2D.DashStyle.Dash

        Dim pen2 As New Pen(Color.Black, dimsize)
        pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dash

        Dim fontSizeF As SizeF = gr.MeasureString(str, Me.Font)
        Dim strbkBrush As SolidBrush = New SolidBrush(BackColor)
        Dim format As New StringFormat()

        gr.DrawLine(Pen, x1, y1, x1 + len, y1)
        gr.DrawLine(pen2, x1, y1 - padding, x1, y1 + padding + 2)
        gr.DrawLine(pen2, x1 + len, y1 - padding, x1 + len, y1 + padding + 2)

        If fontSizeF.Height > len - 10 Or fontSizeF.Width > len - 10 Then
            gr.DrawString(str, Me.Font, Brushes.Black, x1 + len / 2 - fontSizeF.Width / 2, y1 - _
                                       fontSizeF.Height / 2 - 6)

        Else
            gr.FillRectangle(strbkBrush, New Rectangle(x1 + len / 2 - fontSizeF.Width / 2, y1 - _
                                       fontSizeF.Height / 2, fontSizeF.Width, fontSizeF.Height))

            gr.DrawString(str, Me.Font, Brushes.Black, x1 + len / 2 - fontSizeF.Width / 2, y1 - _
                       fontSizeF.Height / 2)
        End If

        Pen.Dispose()
        pen2.Dispose()
        strbkBrush.Dispose()
        format.Dispose()
    End Sub
    ''' <summary>
    ''' Projector icon: a 10 x 10 box over a 30 x 30 box, centred on x1 with its top at y1, where
    ''' the projection lines meet.
    ''' </summary>
    Private Sub DrawProjector(ByRef gr As Graphics, ByVal x1 As Integer, ByVal y1 As Integer)

        gr.DrawRectangle(Pens.Black, New Rectangle(x1 - 5, y1, 10, 10))
        gr.DrawRectangle(Pens.Black, New Rectangle(x1 - 15, y1 + 10, 30, 30))

    End Sub
    ''' <summary>
    ''' Same drawing as DrawVDimensionLine, but the label patch is white to match the paper instead
    ''' of the panel colour.
    ''' </summary>
    Private Sub PrintVDimensionLine(ByRef gr As Graphics, ByVal str As String, ByVal x1 As Integer, ByVal y1 As Integer, ByVal len As Integer)

        Const ah = 3
        Const dimsize = 1
        Dim BackColor As Color = Color.White

        Const padding As Integer = 8

        Dim Pen As New Pen(Color.Black, dimsize)
        Pen.EndCap = System.Drawing.Drawing2D.LineCap.Custom
        Pen.CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(ah, ah, True)
        Pen.StartCap = System.Drawing.Drawing2D.LineCap.Custom
        Pen.CustomStartCap = New System.Drawing.Drawing2D.AdjustableArrowCap(ah, ah, True)
        Pen.DashStyle = Drawing.Drawing2D.DashStyle.Dash

        Dim pen2 As New Pen(Color.Black, dimsize)
        pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dash

        Dim fontSizeF As SizeF = gr.MeasureString(str, Me.Font)
        Dim strbkBrush As SolidBrush = New SolidBrush(BackColor)
        Dim format As New StringFormat()

        gr.DrawLine(Pen, x1, y1, x1, y1 + len)
        gr.DrawLine(pen2, x1 - padding, y1, x1 + padding + 2, y1)
        gr.DrawLine(pen2, x1 - padding, y1 + len, x1 + padding + 2, y1 + len)

        format.FormatFlags = StringFormatFlags.DirectionVertical

        If fontSizeF.Height > len - 10 Or fontSizeF.Width > len - 10 Then
            gr.DrawString(str, Me.Font, Brushes.Black, x1 - fontSizeF.Height / 1.6 - 6, y1 + len / 2 - _
                                    fontSizeF.Width / 2, format)
        Else
            gr.FillRectangle(strbkBrush, New Rectangle(x1 - fontSizeF.Height / 2, y1 + len / 2 - _
                                    fontSizeF.Width / 2, fontSizeF.Height, fontSizeF.Width))

            gr.DrawString(str, Me.Font, Brushes.Black, x1 - fontSizeF.Height / 1.6, y1 + len / 2 - _
                      fontSizeF.Width / 2, format)
        End If

        Pen.Dispose()
        pen2.Dispose()
        strbkBrush.Dispose()
        format.Dispose()
    End Sub
    ''' <summary>
    ''' Same drawing as DrawHDimensionLine, but with a white label patch for the paper.
    ''' </summary>
    Private Sub PrintHDimensionLine(ByRef gr As Graphics, ByVal str As String, ByVal x1 As Integer, ByVal y1 As Integer, ByVal len As Integer)

        Const ah = 3
        Const dimsize = 1
        Dim BackColor As Color = Color.White

        Const padding As Integer = 8

        '' REFERENCE
        '' http://www.codeproject.com/KB/GDI-plus/ExploringGDIPlus_part2.aspx

        Dim Pen As New Pen(Color.Black, dimsize)
        Pen.EndCap = System.Drawing.Drawing2D.LineCap.Custom
        Pen.CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(ah, ah, True)
        Pen.StartCap = System.Drawing.Drawing2D.LineCap.Custom
        Pen.CustomStartCap = New System.Drawing.Drawing2D.AdjustableArrowCap(ah, ah, True)
        Pen.DashStyle = Drawing.Drawing2D.DashStyle.Dash

        Dim pen2 As New Pen(Color.Black, dimsize)
        pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dash

        Dim fontSizeF As SizeF = gr.MeasureString(str, Me.Font)
        Dim strbkBrush As SolidBrush = New SolidBrush(BackColor)
        Dim format As New StringFormat()

        gr.DrawLine(Pen, x1, y1, x1 + len, y1)
        gr.DrawLine(pen2, x1, y1 - padding, x1, y1 + padding + 2)
        gr.DrawLine(pen2, x1 + len, y1 - padding, x1 + len, y1 + padding + 2)

        If fontSizeF.Height > len - 10 Or fontSizeF.Width > len - 10 Then
            gr.DrawString(str, Me.Font, Brushes.Black, x1 + len / 2 - fontSizeF.Width / 2, y1 - _
                                       fontSizeF.Height / 2 - 6)

        Else
            gr.FillRectangle(strbkBrush, New Rectangle(x1 + len / 2 - fontSizeF.Width / 2, y1 - _
                                       fontSizeF.Height / 2, fontSizeF.Width, fontSizeF.Height))

            gr.DrawString(str, Me.Font, Brushes.Black, x1 + len / 2 - fontSizeF.Width / 2, y1 - _
                       fontSizeF.Height / 2)
        End If

        Pen.Dispose()
        pen2.Dispose()
        strbkBrush.Dispose()
        format.Dispose()
    End Sub


    ''' <summary>
    ''' Prints one page: a title and a two-column list of the current results, then the same kind of
    ''' diagram as Panel1_Paint scaled to the page, and a centred footer. Values come from the
    ''' shared structures and from the displayed text boxes, so they match what the form shows.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage


        ' PRINTDOCUMENT_PRINTPAGE
        ' REFERENCE: MSDN   System.Drawing.Printing.PrintDocument.PrintPage Event (Object, PrintPageEventArgs)
        ' http://msdn.microsoft.com/en-us/library/system.drawing.printing.printdocument.printpage.aspx

        ' REFERENCE; VB.NET tutorial:
        ' http://www.startvbdotnet.com/ebooks/printing.aspx


        Dim Swap, _
            MarginHeight, _
            MarginWidth, _
            MarginLeft, _
            MarginTop, _
            YPos, _
            XPos As Integer

        Dim ScreenText, _
            ThrowText, _
            RightColumnText, _
            OverlapText, _
            projection_Unlicensed As String

        Dim FooterSize As SizeF
        Dim FooterX As Single

        Dim r As RectangleF
        Dim _
            BlackFont, _
            TitleFont, _
            SmallFont As Font
        Dim FramePen, linePen, DimensionPen As Pen



        Dim Pj_CenterX, _
            Pj_LeftX, _
            Pj_RightX As Integer

        Dim RenderScale As Double

        Dim ScreenWidthRenderPixel, _
            ScreenHeightRenderPixel, _
            ProjectorHeightRenderPixel, _
            ProjectorWidthRenderPixel, _
            ProjectorSeparationRenderPixel, _
            LensDistanceRenderPixel As Integer


        'CONVERT DISPLAY OBJECT TO PRINTPREVIEW COORDINATES...
        '-----------------------------------------------------


        ' Set printing font

        BlackFont = New Font("Tahoma", 12)
        TitleFont = New Font("Tahoma", 16)
        SmallFont = New Font("Tahoma", 8)

        ScreenText = ""
        ThrowText = ""
        RightColumnText = ""
        OverlapText = ""
        projection_Unlicensed = ""


        With PrintDocument1.DefaultPageSettings

            ' The usable page size is the paper size minus the margins, in the page settings'
            ' units.
            MarginHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom

            MarginWidth = .PaperSize.Width - .Margins.Left - .Margins.Right

            MarginLeft = .Margins.Left
            MarginTop = .Margins.Top


        End With

        ' The second column starts halfway across the usable width, using the real left margin
        ' before it is replaced by the fixed 78 below.
        XPos = MarginLeft + (MarginWidth / 2)

        MarginLeft = 78
        MarginTop = 78

        YPos = MarginTop


        ' In landscape the usable width and height trade places.
        If PrintDocument1.DefaultPageSettings.Landscape = True Then
            Swap = MarginHeight
            MarginHeight = MarginWidth
            MarginWidth = Swap

        End If


        ' ' PLACE THE TEXT ON PAGE 

        ' Rectangle strings for Heading and license text
        '-----------------------------------------------

        r = New RectangleF(MarginLeft, MarginTop, MarginWidth, MarginHeight)


        ' Print Heading 
        ' ----------------------'

        e.Graphics.DrawString("BlendCalc Solution", TitleFont, Brushes.Black, r)
        ' Each printed row advances YPos by one font height; the diagram later starts below the
        ' last row.
        YPos = YPos + TitleFont.Height

        ' Horizontal bar
        e.Graphics.DrawLine(Pens.Black, MarginLeft, YPos, MarginLeft + MarginWidth, YPos)
        YPos = YPos + BlackFont.Height

        Select Case Screen.Units

            Case Units.feet
                ' Screen sizes come from the _ToString methods, so they print in the screen's
                ' current units.
                ScreenText = "Screen (ft): " & Screen.Width_ToString & " x " & Screen.Height_ToString

            Case Units.metres
                ScreenText = "Screen (m): " & Screen.Width_ToString & " x " & Screen.Height_ToString

        End Select

        e.Graphics.DrawString(ScreenText, BlackFont, Brushes.Black, MarginLeft, YPos)
        e.Graphics.DrawString("Aspect ratio: " & Format(Screen.AspectRatio, "0.00") & ":1", BlackFont, Brushes.Black, XPos, YPos)

        YPos = YPos + BlackFont.Height

        ' Projector settings

        Select Case Projector.Units

            Case Units.feet

                ThrowText = "Throw (ft): " & Projector.ThrowDistance_ToString
                RightColumnText = "Projector spacing (ft): " & Projector.Separation_ToString

            Case Units.metres
                ThrowText = "Throw (m): " & Projector.ThrowDistance_ToString
                RightColumnText = "Projector spacing (m): " & Projector.Separation_ToString


        End Select


        e.Graphics.DrawString(ThrowText, BlackFont, Brushes.Black, MarginLeft, YPos)

        e.Graphics.DrawString(RightColumnText, BlackFont, Brushes.Black, XPos, YPos)

        YPos = YPos + BlackFont.Height


        e.Graphics.DrawString("Projectors required: " & Projector.Count, BlackFont, Brushes.Black, MarginLeft, YPos)

        e.Graphics.DrawString("Lens ratio: " & Format(Projector.LensRatio, "0.00") & ":1", BlackFont, Brushes.Black, XPos, YPos)

        YPos = YPos + (BlackFont.Height * 2)


        e.Graphics.DrawString("Projector resolution: " & Projector.HorizontalResolution & " x " & Projector.VerticalResolution, BlackFont, Brushes.Black, MarginLeft, YPos)

        e.Graphics.DrawString("Pixelspace: " & PixelSpace.ToString, BlackFont, Brushes.Black, XPos, YPos)


        YPos = YPos + BlackFont.Height


        ' Overlap prints as raw unformatted numbers rather than the rounded values on the form.
        OverlapText = "Overlap: " & (Screen.Overlap * Projector.HorizontalResolution) & " pixels (" & (Screen.Overlap * 100) & "%)"
        e.Graphics.DrawString(OverlapText, BlackFont, Brushes.Black, MarginLeft, YPos)

        YPos = YPos + BlackFont.Height


        e.Graphics.DrawString("Lumens: " & Projector.Lumens, BlackFont, Brushes.Black, MarginLeft, YPos)


        ' Luminance is read from the luminance window's boxes, which SetLuminance keeps current
        ' even while that window is hidden.
        RightColumnText = "Luminance: " & luminance.tb_Luminance.Text & " cd/m2 (" & luminance.tb_Luminance_fl.Text & " fl)"
        e.Graphics.DrawString(RightColumnText, BlackFont, Brushes.Black, XPos, YPos)

        YPos = YPos + BlackFont.Height

        ' OverShooting
        If gb_Overshoot.Enabled = True Then
            ' Printed only after CalculateForCount, which enables gb_Overshoot and fills the
            ' effective lumens and pixel space boxes.
            e.Graphics.DrawString("OverShooting: Effective Lumens = " & tb_EffLumens.Text & ", effective PixelSpace: " & tb_Effective_PixelSpace.Text, BlackFont, Brushes.Black, MarginLeft, YPos)
            YPos = YPos + BlackFont.Height
        End If


        ' ................................................

        YPos = YPos + BlackFont.Height



        ' Horizontal bar
        e.Graphics.DrawLine(Pens.Black, MarginLeft, YPos, MarginLeft + MarginWidth, YPos)

        ' The footer text depends on the Licensed application setting.
        If My.Settings.Licensed = False Then
            projection_Unlicensed = "BlendCalc © 2009 Alex Morgan. Unlicensed version. Not for commercial use."

        Else
            projection_Unlicensed = "BlendCalc © 2009 Alex Morgan"
        End If

        ' Centre text at bottom of page

        FooterSize = e.Graphics.MeasureString(projection_Unlicensed, SmallFont)
        ' Centres the footer: half the usable width minus half its measured width, placed one
        ' small-font line above the bottom margin.
        FooterX = MarginLeft + (MarginWidth / 2) - (FooterSize.Width / 2)

        e.Graphics.DrawString(projection_Unlicensed, SmallFont, Brushes.Black, FooterX, MarginHeight + MarginTop - SmallFont.Height)


        'Set pens

        linePen = New Pen(Color.Gray)
        FramePen = New Pen(Color.Black, 2)
        DimensionPen = New Pen(Color.Black, 1)


        '' DRAW SCREEN WITH PROJECTION ...
        '-----------------------------------

        ' Set render scale
        ' Select screen as if one projector
        ' Set render scale to accomodate screen and projector on page...
        ' offsetting projector height if it is smaller than the screen ..

        ' Procedure to set scale and render projector dimmensions
        ' in pixels


        ' Usable width or height, within page margins

        ' Initialise
        Dim PanelHeight As Integer = MarginHeight - YPos
        ' The diagram uses the page below the text rows: its top is YPos plus the top margin and
        ' the projector base starts at the bottom of the usable height.
        Dim PanelWidth As Integer = MarginWidth
        Dim MarginSides As Integer = MarginLeft
        Dim MarginTopBottom As Integer = YPos + MarginTop
        Dim ProjectorBaseY As Integer = MarginHeight


        ' Same image height limit as Panel1_Paint: three fifths of the region plus its top offset.
        Dim ProjectorMaxHeight As Integer = PanelHeight * (3 / 5) + MarginTopBottom

        RenderScale = PanelWidth / Screen.Width

        If Projector.Count = 1 Then
            ' With one projector the image, not the screen, fills the width, so an image wider
            ' than the screen still fits the page.
            RenderScale = PanelWidth / Projector.Width
        End If

        ScreenWidthRenderPixel = RenderScale * Screen.Width
        ScreenHeightRenderPixel = RenderScale * Screen.Height

        ProjectorHeightRenderPixel = RenderScale * Projector.Height
        ProjectorWidthRenderPixel = RenderScale * Projector.Width
        ProjectorSeparationRenderPixel = RenderScale * Projector.Separation
        ' The throw is also converted to drawing units, so it can be drawn to scale when there is
        ' room.
        LensDistanceRenderPixel = RenderScale * Projector.ThrowDistance

        Dim ThrowNotToScale As Boolean = True

        'center screen under a single projector
        If Projector.Count = 1 Then
            ' With one projector the screen is centred under the wider image.
            MarginSides = MarginLeft + (ProjectorWidthRenderPixel - ScreenWidthRenderPixel) / 2
        End If

        Dim ScreenMarginX As Integer = MarginSides
        Dim ProjectorMarginY As Integer = MarginTopBottom
        Dim ScreenMarginY As Integer = MarginTopBottom

        'vertically center screen if projector is higher than screen
        If Projector.Height > Screen.Height Then
            ScreenMarginY = MarginTopBottom + (ProjectorHeightRenderPixel - ScreenHeightRenderPixel) / 2
        End If

        'scale all by pixels if projector height greater than projector + lens pane
        If (Projector.Height * RenderScale) > ProjectorMaxHeight Then
            ' Same rescale as Panel1_Paint when the image would be taller than the limit.
            RenderScale = ProjectorMaxHeight / Projector.Height

            ScreenWidthRenderPixel = RenderScale * Screen.Width
            ScreenHeightRenderPixel = RenderScale * Screen.Height

            ProjectorHeightRenderPixel = RenderScale * Projector.Height
            ProjectorWidthRenderPixel = RenderScale * Projector.Width
            ProjectorSeparationRenderPixel = RenderScale * Projector.Separation


            ScreenMarginX = MarginLeft + (PanelWidth - ScreenWidthRenderPixel) / 2
            ScreenMarginY = MarginTopBottom + (ProjectorHeightRenderPixel - ScreenHeightRenderPixel) / 2
            ProjectorMarginY = MarginTopBottom

        End If

        'check if there's room for the lens dimension 
        If ProjectorBaseY > LensDistanceRenderPixel + ScreenHeightRenderPixel + ScreenMarginY Then
            ' When the to-scale throw fits above the page bottom, the projector base moves up to
            ' it and the throw is drawn to scale; otherwise the base stays at the bottom and
            ' ThrowNotToScale stays True.
            ProjectorBaseY = LensDistanceRenderPixel + ScreenHeightRenderPixel + ScreenMarginY
            ThrowNotToScale = False
        End If

        ' Draw projector positions ...
        '..............................................................................................

        Dim Pj_x1 As Integer

        Pj_CenterX = ScreenMarginX + ScreenWidthRenderPixel / 2
        'Calculate leftmost projector X position, Y position same for all projectors ...

        If Projector.Count = 1 Then

            Pj_LeftX = Pj_CenterX - (ProjectorWidthRenderPixel / 2)

            DrawProjector(e.Graphics, Pj_CenterX, ProjectorBaseY)


            e.Graphics.DrawRectangle(linePen, New Rectangle(Pj_LeftX, ProjectorMarginY, _
                                                  ProjectorWidthRenderPixel, _
                                                   ProjectorHeightRenderPixel))

            e.Graphics.DrawLine(linePen, Pj_LeftX, ProjectorMarginY + ProjectorHeightRenderPixel, _
                      Pj_CenterX, ProjectorBaseY)
            e.Graphics.DrawLine(linePen, Pj_LeftX + ProjectorWidthRenderPixel, ProjectorMarginY + ProjectorHeightRenderPixel, _
                     Pj_CenterX, ProjectorBaseY)


        Else
            For Projector_index = 0 To Projector.Count - 1
                ' Same placement as Panel1_Paint: half an image width in from the screen's left
                ' edge plus i separations.
                Pj_x1 = ScreenMarginX + (ProjectorWidthRenderPixel / 2) + (Projector_index * ProjectorSeparationRenderPixel)

                DrawProjector(e.Graphics, Pj_x1, ProjectorBaseY)

                Pj_LeftX = Pj_x1 - (ProjectorWidthRenderPixel / 2)

                Pj_RightX = Pj_x1 + (ProjectorWidthRenderPixel / 2)


                e.Graphics.DrawLine(linePen, Pj_LeftX, ProjectorHeightRenderPixel + ProjectorMarginY, _
                             Pj_x1, ProjectorBaseY)
                e.Graphics.DrawLine(linePen, Pj_RightX, ProjectorHeightRenderPixel + ProjectorMarginY, _
                             Pj_x1, ProjectorBaseY)


                e.Graphics.DrawRectangle(linePen, New Rectangle(Pj_LeftX, ProjectorMarginY, _
                                                      ProjectorWidthRenderPixel, _
                                                       ProjectorHeightRenderPixel))


                ' Separation labels span between neighbours, so none follows the last projector.
                If Projector_index <> Projector.Count - 1 Then

                    Select Case Projector.Units
                        Case Units.metres
                            PrintHDimensionLine(e.Graphics, Format(Projector.Separation, "0.00") & "m", Pj_x1, ProjectorBaseY - 10, ProjectorSeparationRenderPixel)

                        Case Units.feet
                            PrintHDimensionLine(e.Graphics, ImperialToString(Projector.Separation), Pj_x1, ProjectorBaseY - 10, ProjectorSeparationRenderPixel)

                    End Select


                End If

            Next
        End If


        ' ' '' ..............................................................................................

        ' Draw screen dimensions

        Select Case Screen.Units
            Case Units.metres
                PrintVDimensionLine(e.Graphics, Format(Screen.Height, "0.00") & "m", ScreenMarginX - 16, ScreenMarginY, ScreenHeightRenderPixel)
                ' On paper the width dimension sits 16 px above the top of the projection
                ' rectangles.
                PrintHDimensionLine(e.Graphics, Format(Screen.Width, "0.00") & "m", ScreenMarginX, ProjectorMarginY - 16, ScreenWidthRenderPixel)

            Case Units.feet
                PrintVDimensionLine(e.Graphics, ImperialToString(Screen.Height), ScreenMarginX - 16, ScreenMarginY, ScreenHeightRenderPixel)
                PrintHDimensionLine(e.Graphics, ImperialToString(Screen.Width), ScreenMarginX, ProjectorMarginY - 16, ScreenWidthRenderPixel)
        End Select
        Select Case Projector.Units
            Case Units.metres
                ' The throw dimension is 16 units right of the screen, from its bottom edge to 10
                ' past the projector base.
                PrintVDimensionLine(e.Graphics, Format(Projector.ThrowDistance, "0.00") & "m", ScreenWidthRenderPixel + ScreenMarginX + 16, ScreenMarginY + ScreenHeightRenderPixel, ProjectorBaseY - ScreenHeightRenderPixel - ScreenMarginY + 10)
            Case Units.feet
                PrintVDimensionLine(e.Graphics, ImperialToString(Projector.ThrowDistance), ScreenWidthRenderPixel + ScreenMarginX + 16, ScreenMarginY + ScreenHeightRenderPixel, ProjectorBaseY - ScreenHeightRenderPixel - ScreenMarginY + 10)
        End Select

        If ThrowNotToScale = True Then

            ' Two parallel slanted strokes cross the throw dimension about a quarter of the way
            ' down, marking that its length is not to scale; they run from 8 to 24 right of the
            ' screen, around the line at 16.
            Dim MarkStartX As Integer = ScreenWidthRenderPixel + ScreenMarginX + 8
            Dim MarkStartY As Integer = (ProjectorBaseY - ScreenHeightRenderPixel - ScreenMarginY + 8) / 4 + ScreenMarginY + ScreenHeightRenderPixel
            Dim MarkEndX As Integer = ScreenWidthRenderPixel + ScreenMarginX + 24
            Dim MarkEndY As Integer = (ProjectorBaseY - ScreenHeightRenderPixel - ScreenMarginY + 8) / 4 + 16 + ScreenMarginY + ScreenHeightRenderPixel


            e.Graphics.DrawLine(DimensionPen, MarkStartX, MarkStartY, MarkEndX, MarkEndY)
            'parallel line
            e.Graphics.DrawLine(DimensionPen, MarkStartX, MarkStartY + 8, MarkEndX, MarkEndY + 8)

        End If

        ' ' '' ..............................................................................................



        'Draw screen

        e.Graphics.DrawRectangle(FramePen, New Rectangle(ScreenMarginX, ScreenMarginY, _
                                                   ScreenWidthRenderPixel, _
                                                   ScreenHeightRenderPixel))

        ' The fonts and pens made for this page are disposed at its end.
        BlackFont.Dispose()
        TitleFont.Dispose()
        SmallFont.Dispose()
        linePen.Dispose()
        FramePen.Dispose()
        DimensionPen.Dispose()

    End Sub


    ''' <summary>
    ''' Pixel dimensions of the whole blended image; ToString gives text such as 4000 x 1200.
    ''' </summary>
    Public Structure PixelSpaceType


        Public HorizontalResolution, VerticalResolution As Integer

        Public Overrides Function ToString() As String

            Dim strFinal As String
            strFinal = HorizontalResolution.ToString & " x " & VerticalResolution.ToString

            Return strFinal

        End Function

    End Structure


    ''' <summary>
    ''' Projector settings and results. Width, Height, ThrowDistance and Separation are metres;
    ''' Units only affects the _ToString methods.
    ''' </summary>
    Public Structure ProjectorType

        ''' <summary>
        ''' ExactCount is the computed count and Count the count in use; they differ when a count is
        ''' picked on the slider.
        ''' </summary>
        Public ExactCount, Count, HorizontalResolution, VerticalResolution As Integer

        Public AspectRatio As Double


        Public Width, Height, ThrowDistance As Double


        Public Separation As Double

        Public LensRatio As Double
        ''' <summary>
        ''' Decides which of ThrowDistance and LensRatio SetLens keeps and which it derives.
        ''' </summary>
        Public lens_or_throw As _lens_or_throw


        Public Units As Units

        ''' <summary>
        ''' Must run after both resolution fields change; 1920 / 1200 = 1.6.
        ''' </summary>
        Public Sub SetAspectRatio()
            AspectRatio = HorizontalResolution / VerticalResolution

        End Sub
        ''' <summary>
        ''' Two-decimal text in the current units: 2.6 m prints as 2.60, or 8.53 in feet. An unset
        ''' Units gives "".
        ''' </summary>
        Public Function Separation_ToString()
            Dim result As String
            result = ""

            Select Case Units
                Case Units.feet
                    result = Format(Separation * Form1.Conv_metres_to_feet, "0.00")
                Case Units.metres
                    result = Format(Separation, "0.00")
            End Select
            Return result
        End Function
        Public Function Width_ToString()
            Dim result As String
            result = ""

            Select Case Units
                Case Units.feet
                    result = Format(Width * Form1.Conv_metres_to_feet, "0.00")
                Case Units.metres
                    result = Format(Width, "0.00")
            End Select
            Return result
        End Function
        Public Function Height_ToString()
            Dim result As String
            result = ""

            Select Case Units
                Case Units.feet
                    result = Format(Height * Form1.Conv_metres_to_feet, "0.00")
                Case Units.metres
                    result = Format(Height, "0.00")
            End Select
            Return result
        End Function
        Public Function ThrowDistance_ToString()
            Dim result As String
            result = ""

            Select Case Units
                Case Units.feet
                    result = Format(ThrowDistance * Form1.Conv_metres_to_feet, "0.00")
                Case Units.metres
                    result = Format(ThrowDistance, "0.00")
            End Select
            Return result
        End Function

        ''' <summary>
        ''' EffLumens equals Lumens after Calculate and is reduced by overshoot in
        ''' CalculateForCount.
        ''' </summary>
        Public Lumens, EffLumens As Double


    End Structure


    ''' <summary>
    ''' Screen settings and results: sizes in metres, overlaps as fractions of one image width, Gain
    ''' from the luminance window and Luminance computed by SetLuminance.
    ''' </summary>
    Public Structure ScreenType
        Public Overlap, MinOverlap, MaxOverlap As Double
        ''' <summary>
        ''' Marks whether each overlap limit should keep its pixel count across resolution changes.
        ''' </summary>
        Public MinOverlapType, MaxOverlapType As OverlapType

        Public Width, Height, AspectRatio As Double
        Public Units As Units
        Public Gain, Luminance As Double

        ''' <summary>
        ''' Width over height; 10 by 3 gives 3.33.
        ''' </summary>
        Public Sub SetAspectRatio()
            AspectRatio = Width / Height
        End Sub
        ''' <summary>
        ''' SetWidth and SetHeight derive one side from the other through AspectRatio, which must be
        ''' current.
        ''' </summary>
        Public Sub SetWidth()
            Width = AspectRatio * Height
        End Sub
        Public Sub SetHeight()
            Height = Width / AspectRatio
        End Sub
        ''' <summary>
        ''' Same two-decimal, unit-dependent formatting as the projector's _ToString methods.
        ''' </summary>
        Public Function Width_ToString()
            Dim result As String
            result = ""

            Select Case Units
                Case Units.feet
                    result = Format(Width * Form1.Conv_metres_to_feet, "0.00")
                Case Units.metres
                    result = Format(Width, "0.00")
            End Select
            Return result
        End Function
        Public Function Height_ToString()
            Dim result As String
            result = ""

            Select Case Units
                Case Units.feet
                    result = Format(Height * Form1.Conv_metres_to_feet, "0.00")
                Case Units.metres
                    result = Format(Height, "0.00")
            End Select
            Return result
        End Function


    End Structure

    ''' <summary>
    ''' One entry of the native resolution list; ToString returns Description so the combo box shows
    ''' it.
    ''' </summary>
    Private Structure ResolutionType


        Public Horizontal, Vertical As Integer
        Public Description As String

        Public Sub New(ByVal _Horizontal As Integer, ByVal _Vertical As Integer, ByVal _Description As String)


            Horizontal = _Horizontal
            Vertical = _Vertical
            Description = _Description

        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function


    End Structure


End Class
