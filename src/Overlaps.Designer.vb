<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Overlaps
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Overlaps))
        Me.tb_min_overlap = New System.Windows.Forms.TextBox()
        Me.tb_max_overlap = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rb_min_px = New System.Windows.Forms.RadioButton()
        Me.rb_min_pc = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rb_max_px = New System.Windows.Forms.RadioButton()
        Me.rb_max_pc = New System.Windows.Forms.RadioButton()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tb_min_overlap
        '
        Me.tb_min_overlap.Location = New System.Drawing.Point(20, 29)
        Me.tb_min_overlap.Name = "tb_min_overlap"
        Me.tb_min_overlap.Size = New System.Drawing.Size(50, 20)
        Me.tb_min_overlap.TabIndex = 2
        '
        'tb_max_overlap
        '
        Me.tb_max_overlap.Location = New System.Drawing.Point(20, 31)
        Me.tb_max_overlap.Name = "tb_max_overlap"
        Me.tb_max_overlap.Size = New System.Drawing.Size(50, 20)
        Me.tb_max_overlap.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb_min_px)
        Me.GroupBox1.Controls.Add(Me.rb_min_pc)
        Me.GroupBox1.Controls.Add(Me.tb_min_overlap)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(214, 99)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Minimum Overlap"
        '
        'rb_min_px
        '
        Me.rb_min_px.AutoSize = True
        Me.rb_min_px.Location = New System.Drawing.Point(105, 53)
        Me.rb_min_px.Name = "rb_min_px"
        Me.rb_min_px.Size = New System.Drawing.Size(52, 17)
        Me.rb_min_px.TabIndex = 4
        Me.rb_min_px.TabStop = True
        Me.rb_min_px.Text = "Pixels"
        Me.rb_min_px.UseVisualStyleBackColor = True
        '
        'rb_min_pc
        '
        Me.rb_min_pc.AutoSize = True
        Me.rb_min_pc.Location = New System.Drawing.Point(105, 30)
        Me.rb_min_pc.Name = "rb_min_pc"
        Me.rb_min_pc.Size = New System.Drawing.Size(80, 17)
        Me.rb_min_pc.TabIndex = 3
        Me.rb_min_pc.TabStop = True
        Me.rb_min_pc.Text = "Percentage"
        Me.rb_min_pc.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rb_max_px)
        Me.GroupBox2.Controls.Add(Me.rb_max_pc)
        Me.GroupBox2.Controls.Add(Me.tb_max_overlap)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 117)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(214, 99)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Maximum Overlap"
        '
        'rb_max_px
        '
        Me.rb_max_px.AutoSize = True
        Me.rb_max_px.Location = New System.Drawing.Point(105, 56)
        Me.rb_max_px.Name = "rb_max_px"
        Me.rb_max_px.Size = New System.Drawing.Size(52, 17)
        Me.rb_max_px.TabIndex = 5
        Me.rb_max_px.TabStop = True
        Me.rb_max_px.Text = "Pixels"
        Me.rb_max_px.UseVisualStyleBackColor = True
        '
        'rb_max_pc
        '
        Me.rb_max_pc.AutoSize = True
        Me.rb_max_pc.Location = New System.Drawing.Point(105, 32)
        Me.rb_max_pc.Name = "rb_max_pc"
        Me.rb_max_pc.Size = New System.Drawing.Size(80, 17)
        Me.rb_max_pc.TabIndex = 4
        Me.rb_max_pc.TabStop = True
        Me.rb_max_pc.Text = "Percentage"
        Me.rb_max_pc.UseVisualStyleBackColor = True
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(355, 193)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_ok.TabIndex = 6
        Me.btn_ok.Text = "OK"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(432, 193)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_cancel.TabIndex = 7
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(244, 21)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(256, 147)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Overlaps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 227)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Overlaps"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Overlap"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tb_min_overlap As System.Windows.Forms.TextBox
    Friend WithEvents tb_max_overlap As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_min_px As System.Windows.Forms.RadioButton
    Friend WithEvents rb_min_pc As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_max_px As System.Windows.Forms.RadioButton
    Friend WithEvents rb_max_pc As System.Windows.Forms.RadioButton
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
