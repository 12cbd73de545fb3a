''' <summary>
''' Needs the default printer that stubs/pdf-printer.sh makes: pages land in ~/PDF/ and pdftotext
''' reads them back.
''' </summary>
Public Class PrintTests

    ''' <summary>Options > Print..., OK in the print dialog, and the text of the page printed.</summary>
    Private Function PrintPage(ByVal f As BlendCalc.Form1) As String
        Dim folder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Files that are already there are excluded, so a PDF left by an earlier print is not
        ' mistaken for this one.
        Dim before = If(IO.Directory.Exists(folder), IO.Directory.GetFiles(folder), {})
        ' This is queued before the click because the print dialog is modal; its accept button
        ' starts the print.
        WhenModal(Sub(d) DirectCast(d.AcceptButton, Button).PerformClick())
        f.PrintToolStripMenuItem.PerformClick()
        Dim waited = Stopwatch.StartNew()
        Dim pdf As String = Nothing
        ' Checks every half second for a new PDF and gives up after 60 seconds, which makes the
        ' NotNull check fail.
        Do While pdf Is Nothing AndAlso waited.Elapsed.TotalSeconds < 60
            Threading.Thread.Sleep(500)
            If IO.Directory.Exists(folder) Then pdf = IO.Directory.GetFiles(folder, "*.pdf").Except(before).FirstOrDefault()
        Loop
        Assert.NotNull(pdf)
        ' cups-pdf writes the file in place; wait until it stops growing.
        Dim size As Long = -1
        ' The starting size of −1 forces at least one pass; the loop ends once two reads a second
        ' apart agree.
        Do While size <> New IO.FileInfo(pdf).Length
            size = New IO.FileInfo(pdf).Length
            Threading.Thread.Sleep(1000)
        Loop
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Standard output is read to the end before waiting, so a full pipe cannot stall
        ' pdftotext.
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    <Fact>
    Public Sub PrintsTheSummaryAndTheOverShootLineWhileItApplies()
        Run(Sub(f)
                Dim page = PrintPage(f)
                ' Overlap prints as 0.10416 × 1920 = 199.9872, the stored fraction rather than the
                ' 200 shown on screen.
                For Each line In {"BlendCalc Solution", "Screen (m): 10.00 x 3.00", "Throw (m): 8.00", "Projector spacing (m)",
                                  "Projectors required: 2", "Lens ratio: 1.52:1", "Projector resolution: 1920 x 1200", "Pixelspace: 3640",
                                  "Overlap: 199.9872 pixels", "Lumens: 10000", "Luminance: 183", "OverShooting", "Lumens = 9100"}
                    Assert.Contains(line, page)
                Next
                Enter(f.tb_ScreenWidth, "20")
                page = PrintPage(f)
                Assert.Contains("Projectors required: 5", page)
                Assert.DoesNotContain("OverShooting", page)
            End Sub)
    End Sub
End Class
