<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.pbheader = New System.Windows.Forms.PictureBox()
        Me.pbfooter = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtlhbottom = New System.Windows.Forms.NumericUpDown()
        Me.txtlhtop = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbheader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbfooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.txtlhbottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtlhtop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.pbheader)
        Me.GroupBox2.Controls.Add(Me.Button10)
        Me.GroupBox2.Controls.Add(Me.Button9)
        Me.GroupBox2.Controls.Add(Me.pbfooter)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 9)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(553, 287)
        Me.GroupBox2.TabIndex = 390
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Set Letter Head Images"
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button10.Location = New System.Drawing.Point(12, 124)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(85, 53)
        Me.Button10.TabIndex = 386
        Me.Button10.Text = "Change" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Footer"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button9.Location = New System.Drawing.Point(12, 35)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(85, 53)
        Me.Button9.TabIndex = 385
        Me.Button9.Text = "Change" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Header"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'pbheader
        '
        Me.pbheader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbheader.Location = New System.Drawing.Point(99, 25)
        Me.pbheader.Name = "pbheader"
        Me.pbheader.Size = New System.Drawing.Size(442, 76)
        Me.pbheader.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbheader.TabIndex = 382
        Me.pbheader.TabStop = False
        '
        'pbfooter
        '
        Me.pbfooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbfooter.Location = New System.Drawing.Point(99, 114)
        Me.pbfooter.Name = "pbfooter"
        Me.pbfooter.Size = New System.Drawing.Size(442, 76)
        Me.pbfooter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbfooter.TabIndex = 383
        Me.pbfooter.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.txtlhbottom)
        Me.Panel2.Controls.Add(Me.txtlhtop)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Location = New System.Drawing.Point(13, 204)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(267, 57)
        Me.Panel2.TabIndex = 411
        '
        'txtlhbottom
        '
        Me.txtlhbottom.Location = New System.Drawing.Point(101, 26)
        Me.txtlhbottom.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.txtlhbottom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtlhbottom.Name = "txtlhbottom"
        Me.txtlhbottom.Size = New System.Drawing.Size(70, 20)
        Me.txtlhbottom.TabIndex = 414
        Me.txtlhbottom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtlhtop
        '
        Me.txtlhtop.Location = New System.Drawing.Point(10, 25)
        Me.txtlhtop.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.txtlhtop.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtlhtop.Name = "txtlhtop"
        Me.txtlhtop.Size = New System.Drawing.Size(70, 20)
        Me.txtlhtop.TabIndex = 413
        Me.txtlhtop.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(98, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 18)
        Me.Label3.TabIndex = 408
        Me.Label3.Text = "Footer Size"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label15.Location = New System.Drawing.Point(7, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 18)
        Me.Label15.TabIndex = 407
        Me.Label15.Text = "Header Size"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button1.Location = New System.Drawing.Point(189, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 31)
        Me.Button1.TabIndex = 415
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 303)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.pbheader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbfooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.txtlhbottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtlhtop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents pbheader As PictureBox
    Friend WithEvents Button10 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents pbfooter As PictureBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txtlhbottom As NumericUpDown
    Friend WithEvents txtlhtop As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Button1 As Button
End Class
