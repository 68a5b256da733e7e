<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Language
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Language))
        Me.but_chooselang = New System.Windows.Forms.Button
        Me.lang_list = New System.Windows.Forms.ListBox
        Me.pic_langflag = New System.Windows.Forms.PictureBox
        Me.txt_langflag = New System.Windows.Forms.Label
        Me.txt_langnam = New System.Windows.Forms.Label
        Me.lab_rev = New System.Windows.Forms.Label
        CType(Me.pic_langflag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'but_chooselang
        '
        Me.but_chooselang.Location = New System.Drawing.Point(129, 99)
        Me.but_chooselang.Name = "but_chooselang"
        Me.but_chooselang.Size = New System.Drawing.Size(71, 22)
        Me.but_chooselang.TabIndex = 0
        Me.but_chooselang.Text = "Choose"
        Me.but_chooselang.UseVisualStyleBackColor = True
        '
        'lang_list
        '
        Me.lang_list.FormattingEnabled = True
        Me.lang_list.Location = New System.Drawing.Point(12, 12)
        Me.lang_list.MaximumSize = New System.Drawing.Size(120, 82)
        Me.lang_list.MinimumSize = New System.Drawing.Size(120, 82)
        Me.lang_list.Name = "lang_list"
        Me.lang_list.Size = New System.Drawing.Size(120, 82)
        Me.lang_list.TabIndex = 1
        '
        'pic_langflag
        '
        Me.pic_langflag.Location = New System.Drawing.Point(183, 14)
        Me.pic_langflag.Name = "pic_langflag"
        Me.pic_langflag.Size = New System.Drawing.Size(16, 11)
        Me.pic_langflag.TabIndex = 2
        Me.pic_langflag.TabStop = False
        '
        'txt_langflag
        '
        Me.txt_langflag.AutoSize = True
        Me.txt_langflag.Location = New System.Drawing.Point(138, 12)
        Me.txt_langflag.Name = "txt_langflag"
        Me.txt_langflag.Size = New System.Drawing.Size(34, 13)
        Me.txt_langflag.TabIndex = 3
        Me.txt_langflag.Text = "Lang:"
        '
        'txt_langnam
        '
        Me.txt_langnam.AutoSize = True
        Me.txt_langnam.Location = New System.Drawing.Point(138, 25)
        Me.txt_langnam.Name = "txt_langnam"
        Me.txt_langnam.Size = New System.Drawing.Size(55, 13)
        Me.txt_langnam.TabIndex = 4
        Me.txt_langnam.Text = "Language"
        '
        'lab_rev
        '
        Me.lab_rev.AutoSize = True
        Me.lab_rev.Location = New System.Drawing.Point(138, 38)
        Me.lab_rev.Name = "lab_rev"
        Me.lab_rev.Size = New System.Drawing.Size(41, 13)
        Me.lab_rev.TabIndex = 5
        Me.lab_rev.Text = "Creator"
        '
        'Language
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(212, 133)
        Me.Controls.Add(Me.lab_rev)
        Me.Controls.Add(Me.txt_langnam)
        Me.Controls.Add(Me.txt_langflag)
        Me.Controls.Add(Me.pic_langflag)
        Me.Controls.Add(Me.lang_list)
        Me.Controls.Add(Me.but_chooselang)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Language"
        Me.Text = "Language"
        CType(Me.pic_langflag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents but_chooselang As System.Windows.Forms.Button
    Friend WithEvents lang_list As System.Windows.Forms.ListBox
    Friend WithEvents pic_langflag As System.Windows.Forms.PictureBox
    Friend WithEvents txt_langflag As System.Windows.Forms.Label
    Friend WithEvents txt_langnam As System.Windows.Forms.Label
    Friend WithEvents lab_rev As System.Windows.Forms.Label
End Class
