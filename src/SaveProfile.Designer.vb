<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveProfile
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gb_saveprofile = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.lab_name = New System.Windows.Forms.Label
        Me.tb_saveprofile = New System.Windows.Forms.TextBox
        Me.but_saveprofile = New System.Windows.Forms.Button
        Me.gb_saveprofile.SuspendLayout()
        Me.SuspendLayout()
        '
        'gb_saveprofile
        '
        Me.gb_saveprofile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_saveprofile.Controls.Add(Me.Button1)
        Me.gb_saveprofile.Controls.Add(Me.lab_name)
        Me.gb_saveprofile.Controls.Add(Me.tb_saveprofile)
        Me.gb_saveprofile.Controls.Add(Me.but_saveprofile)
        Me.gb_saveprofile.Location = New System.Drawing.Point(12, 12)
        Me.gb_saveprofile.Name = "gb_saveprofile"
        Me.gb_saveprofile.Size = New System.Drawing.Size(160, 91)
        Me.gb_saveprofile.TabIndex = 11
        Me.gb_saveprofile.TabStop = False
        Me.gb_saveprofile.Text = "Save Profile"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(84, 62)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lab_name
        '
        Me.lab_name.AutoSize = True
        Me.lab_name.Location = New System.Drawing.Point(6, 16)
        Me.lab_name.Name = "lab_name"
        Me.lab_name.Size = New System.Drawing.Size(65, 13)
        Me.lab_name.TabIndex = 6
        Me.lab_name.Text = "Profile-name"
        '
        'tb_saveprofile
        '
        Me.tb_saveprofile.Location = New System.Drawing.Point(6, 32)
        Me.tb_saveprofile.Name = "tb_saveprofile"
        Me.tb_saveprofile.Size = New System.Drawing.Size(141, 20)
        Me.tb_saveprofile.TabIndex = 5
        '
        'but_saveprofile
        '
        Me.but_saveprofile.Enabled = False
        Me.but_saveprofile.Location = New System.Drawing.Point(9, 62)
        Me.but_saveprofile.Name = "but_saveprofile"
        Me.but_saveprofile.Size = New System.Drawing.Size(62, 23)
        Me.but_saveprofile.TabIndex = 4
        Me.but_saveprofile.Text = "Save"
        Me.but_saveprofile.UseVisualStyleBackColor = True
        '
        'SaveProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 116)
        Me.Controls.Add(Me.gb_saveprofile)
        Me.Name = "SaveProfile"
        Me.Text = "Save Profile"
        Me.gb_saveprofile.ResumeLayout(False)
        Me.gb_saveprofile.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gb_saveprofile As System.Windows.Forms.GroupBox
    Friend WithEvents lab_name As System.Windows.Forms.Label
    Friend WithEvents tb_saveprofile As System.Windows.Forms.TextBox
    Friend WithEvents but_saveprofile As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
