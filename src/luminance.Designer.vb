<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class luminance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(luminance))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tb_ScreenGain = New System.Windows.Forms.TextBox()
        Me.tb_Luminance_fl = New System.Windows.Forms.TextBox()
        Me.tb_Luminance = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(47, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Screen Gain"
        '
        'tb_ScreenGain
        '
        Me.tb_ScreenGain.Location = New System.Drawing.Point(117, 11)
        Me.tb_ScreenGain.Name = "tb_ScreenGain"
        Me.tb_ScreenGain.Size = New System.Drawing.Size(56, 20)
        Me.tb_ScreenGain.TabIndex = 1
        Me.tb_ScreenGain.Text = "1.0"
        Me.tb_ScreenGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tb_Luminance_fl
        '
        Me.tb_Luminance_fl.BackColor = System.Drawing.SystemColors.Control
        Me.tb_Luminance_fl.Location = New System.Drawing.Point(35, 62)
        Me.tb_Luminance_fl.Name = "tb_Luminance_fl"
        Me.tb_Luminance_fl.Size = New System.Drawing.Size(60, 20)
        Me.tb_Luminance_fl.TabIndex = 5
        Me.tb_Luminance_fl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tb_Luminance_fl.UseWaitCursor = True
        '
        'tb_Luminance
        '
        Me.tb_Luminance.BackColor = System.Drawing.SystemColors.Control
        Me.tb_Luminance.Location = New System.Drawing.Point(35, 23)
        Me.tb_Luminance.Name = "tb_Luminance"
        Me.tb_Luminance.Size = New System.Drawing.Size(60, 20)
        Me.tb_Luminance.TabIndex = 6
        Me.tb_Luminance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tb_Luminance)
        Me.GroupBox1.Controls.Add(Me.tb_Luminance_fl)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Luminance"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(101, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "foot lamberts"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(101, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "cd/m2"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.Location = New System.Drawing.Point(17, 153)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(195, 85)
        Me.TextBox5.TabIndex = 8
        Me.TextBox5.Text = resources.GetString("TextBox5.Text")
        '
        'luminance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(232, 247)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tb_ScreenGain)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "luminance"
        Me.Text = " Luminance"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tb_ScreenGain As System.Windows.Forms.TextBox
    Friend WithEvents tb_Luminance_fl As System.Windows.Forms.TextBox
    Friend WithEvents tb_Luminance As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
End Class
