<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Act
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
        Me.ser1 = New System.Windows.Forms.TextBox
        Me.ser2 = New System.Windows.Forms.TextBox
        Me.ser3 = New System.Windows.Forms.TextBox
        Me.ser4 = New System.Windows.Forms.TextBox
        Me.email = New System.Windows.Forms.Label
        Me.txtemail = New System.Windows.Forms.TextBox
        Me.lab_needinternetconnection = New System.Windows.Forms.Label
        Me.txtname = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.but_activate = New System.Windows.Forms.Button
        Me.lab_clipcop = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ser1
        '
        Me.ser1.Location = New System.Drawing.Point(15, 103)
        Me.ser1.MaxLength = 4
        Me.ser1.Name = "ser1"
        Me.ser1.Size = New System.Drawing.Size(35, 20)
        Me.ser1.TabIndex = 3
        '
        'ser2
        '
        Me.ser2.Location = New System.Drawing.Point(56, 103)
        Me.ser2.Name = "ser2"
        Me.ser2.Size = New System.Drawing.Size(35, 20)
        Me.ser2.TabIndex = 4
        '
        'ser3
        '
        Me.ser3.Location = New System.Drawing.Point(97, 103)
        Me.ser3.Name = "ser3"
        Me.ser3.Size = New System.Drawing.Size(35, 20)
        Me.ser3.TabIndex = 5
        '
        'ser4
        '
        Me.ser4.Location = New System.Drawing.Point(138, 103)
        Me.ser4.Name = "ser4"
        Me.ser4.Size = New System.Drawing.Size(35, 20)
        Me.ser4.TabIndex = 6
        '
        'email
        '
        Me.email.AutoSize = True
        Me.email.Location = New System.Drawing.Point(12, 48)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(35, 13)
        Me.email.TabIndex = 10
        Me.email.Text = "Email:"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(15, 64)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(296, 20)
        Me.txtemail.TabIndex = 2
        '
        'lab_needinternetconnection
        '
        Me.lab_needinternetconnection.AutoSize = True
        Me.lab_needinternetconnection.Location = New System.Drawing.Point(115, 135)
        Me.lab_needinternetconnection.Name = "lab_needinternetconnection"
        Me.lab_needinternetconnection.Size = New System.Drawing.Size(212, 13)
        Me.lab_needinternetconnection.TabIndex = 11
        Me.lab_needinternetconnection.Text = "You need a internet-connection to activate!"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(15, 25)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(296, 20)
        Me.txtname.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Serial:"
        '
        'but_activate
        '
        Me.but_activate.Location = New System.Drawing.Point(225, 103)
        Me.but_activate.Name = "but_activate"
        Me.but_activate.Size = New System.Drawing.Size(86, 20)
        Me.but_activate.TabIndex = 15
        Me.but_activate.Text = "Activate Now!"
        Me.but_activate.UseVisualStyleBackColor = True
        '
        'lab_clipcop
        '
        Me.lab_clipcop.AutoSize = True
        Me.lab_clipcop.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!)
        Me.lab_clipcop.Location = New System.Drawing.Point(12, 139)
        Me.lab_clipcop.Name = "lab_clipcop"
        Me.lab_clipcop.Size = New System.Drawing.Size(74, 9)
        Me.lab_clipcop.TabIndex = 16
        Me.lab_clipcop.Text = "Copy from clipboard"
        '
        'Act
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 157)
        Me.Controls.Add(Me.lab_clipcop)
        Me.Controls.Add(Me.but_activate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.lab_needinternetconnection)
        Me.Controls.Add(Me.txtemail)
        Me.Controls.Add(Me.email)
        Me.Controls.Add(Me.ser4)
        Me.Controls.Add(Me.ser3)
        Me.Controls.Add(Me.ser2)
        Me.Controls.Add(Me.ser1)
        Me.Name = "Act"
        Me.Text = "Activate Software"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ser1 As System.Windows.Forms.TextBox
    Friend WithEvents ser2 As System.Windows.Forms.TextBox
    Friend WithEvents ser3 As System.Windows.Forms.TextBox
    Friend WithEvents ser4 As System.Windows.Forms.TextBox
    Friend WithEvents email As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents lab_needinternetconnection As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents but_activate As System.Windows.Forms.Button
    Friend WithEvents lab_clipcop As System.Windows.Forms.Label
End Class
