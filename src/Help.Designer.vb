<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tb_Instructions = New System.Windows.Forms.TextBox()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tb_Instructions
        '
        Me.tb_Instructions.Location = New System.Drawing.Point(12, 12)
        Me.tb_Instructions.Multiline = True
        Me.tb_Instructions.Name = "tb_Instructions"
        Me.tb_Instructions.ReadOnly = True
        Me.tb_Instructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_Instructions.Size = New System.Drawing.Size(460, 300)
        Me.tb_Instructions.TabIndex = 1
        Me.tb_Instructions.Text = "Screen: type the width and height, then press Enter or leave the box. Lengths are in metres or feet, as chosen beside them; " & _
            "feet and inches such as 32' 6"" switch that side to feet. Sizes below 1 or above 1000 are refused." & vbCrLf & vbCrLf & _
            "Projection: choose the projector's native resolution, and type its lumens and either the throw distance or the lens ratio; " & _
            "the other of the two is worked out. Options > Lens Ratio / Throw chooses which one is typed." & vbCrLf & vbCrLf & _
            "Number of Projectors: BlendCalc finds the fewest projectors whose images cover the screen with the overlap between its minimum and maximum. " & _
            "Move the slider to use fewer: the overlap is then kept at its minimum and the images grow taller than the screen. " & _
            "The OverShoot group shows what remains: the effective lumens (green below 25 % of the light off the screen, yellow up to 50 %, red above) " & _
            "and the effective PixelSpace." & vbCrLf & vbCrLf & _
            "Options > Set Overlap sets the minimum and maximum overlap, in % of one image's width or in pixels." & vbCrLf & vbCrLf & _
            "Luminance opens a window beside this one with the luminance in cd/m2 and foot-lamberts; type the screen gain there." & vbCrLf & vbCrLf & _
            "Options > Load background image puts a picture of the venue behind the screen frame; Clear background image removes it." & vbCrLf & vbCrLf & _
            "Options > Print prints a page with the figures and the layout drawing."
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(397, 322)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_ok.TabIndex = 0
        Me.btn_ok.Text = "OK"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'Help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 357)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.tb_Instructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Help"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Instructions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tb_Instructions As System.Windows.Forms.TextBox
    Friend WithEvents btn_ok As System.Windows.Forms.Button
End Class
