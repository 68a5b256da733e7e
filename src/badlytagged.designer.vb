<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class badlytagged
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(badlytagged))
        Me.gb_listuntagged = New System.Windows.Forms.GroupBox()
        Me.fl_untagged = New System.Windows.Forms.DataGridView()
        Me.fname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Artist = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Album = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fnamedummy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lb_fileswithout = New System.Windows.Forms.ListBox()
        Me.lab_fileswithout = New System.Windows.Forms.Label()
        Me.gb_edituntagged = New System.Windows.Forms.GroupBox()
        Me.lab_fname = New System.Windows.Forms.Label()
        Me.but_save = New System.Windows.Forms.Button()
        Me.dg_append = New System.Windows.Forms.DataGridView()
        Me.Append = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Setting = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Oldvalue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gb_listuntagged.SuspendLayout()
        CType(Me.fl_untagged, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_edituntagged.SuspendLayout()
        CType(Me.dg_append, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gb_listuntagged
        '
        Me.gb_listuntagged.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_listuntagged.Controls.Add(Me.fl_untagged)
        Me.gb_listuntagged.Controls.Add(Me.lb_fileswithout)
        Me.gb_listuntagged.Controls.Add(Me.lab_fileswithout)
        Me.gb_listuntagged.Location = New System.Drawing.Point(12, 12)
        Me.gb_listuntagged.Name = "gb_listuntagged"
        Me.gb_listuntagged.Size = New System.Drawing.Size(872, 244)
        Me.gb_listuntagged.TabIndex = 1
        Me.gb_listuntagged.TabStop = False
        Me.gb_listuntagged.Text = "List Untagged Files"
        '
        'fl_untagged
        '
        Me.fl_untagged.AllowUserToAddRows = False
        Me.fl_untagged.AllowUserToDeleteRows = False
        Me.fl_untagged.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fl_untagged.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.fl_untagged.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.fl_untagged.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fname, Me.Artist, Me.Title, Me.Album, Me.fnamedummy})
        Me.fl_untagged.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.fl_untagged.Location = New System.Drawing.Point(113, 19)
        Me.fl_untagged.Name = "fl_untagged"
        Me.fl_untagged.ReadOnly = True
        Me.fl_untagged.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.fl_untagged.Size = New System.Drawing.Size(753, 219)
        Me.fl_untagged.TabIndex = 48
        '
        'fname
        '
        Me.fname.HeaderText = "Fname"
        Me.fname.Name = "fname"
        Me.fname.ReadOnly = True
        Me.fname.Visible = False
        '
        'Artist
        '
        Me.Artist.HeaderText = "Artist"
        Me.Artist.Name = "Artist"
        Me.Artist.ReadOnly = True
        '
        'Title
        '
        Me.Title.HeaderText = "Title"
        Me.Title.Name = "Title"
        Me.Title.ReadOnly = True
        '
        'Album
        '
        Me.Album.HeaderText = "Album"
        Me.Album.Name = "Album"
        Me.Album.ReadOnly = True
        '
        'fnamedummy
        '
        Me.fnamedummy.HeaderText = "FileName"
        Me.fnamedummy.Name = "fnamedummy"
        Me.fnamedummy.ReadOnly = True
        '
        'lb_fileswithout
        '
        Me.lb_fileswithout.FormattingEnabled = True
        Me.lb_fileswithout.Location = New System.Drawing.Point(9, 32)
        Me.lb_fileswithout.Name = "lb_fileswithout"
        Me.lb_fileswithout.Size = New System.Drawing.Size(98, 95)
        Me.lb_fileswithout.TabIndex = 2
        '
        'lab_fileswithout
        '
        Me.lab_fileswithout.AutoSize = True
        Me.lab_fileswithout.Location = New System.Drawing.Point(6, 16)
        Me.lab_fileswithout.Name = "lab_fileswithout"
        Me.lab_fileswithout.Size = New System.Drawing.Size(68, 13)
        Me.lab_fileswithout.TabIndex = 1
        Me.lab_fileswithout.Text = "Files Without"
        '
        'gb_edituntagged
        '
        Me.gb_edituntagged.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_edituntagged.Controls.Add(Me.lab_fname)
        Me.gb_edituntagged.Controls.Add(Me.but_save)
        Me.gb_edituntagged.Controls.Add(Me.dg_append)
        Me.gb_edituntagged.Location = New System.Drawing.Point(12, 262)
        Me.gb_edituntagged.Name = "gb_edituntagged"
        Me.gb_edituntagged.Size = New System.Drawing.Size(872, 238)
        Me.gb_edituntagged.TabIndex = 2
        Me.gb_edituntagged.TabStop = False
        Me.gb_edituntagged.Text = "Edit"
        '
        'lab_fname
        '
        Me.lab_fname.AutoSize = True
        Me.lab_fname.Location = New System.Drawing.Point(6, 16)
        Me.lab_fname.Name = "lab_fname"
        Me.lab_fname.Size = New System.Drawing.Size(52, 13)
        Me.lab_fname.TabIndex = 2
        Me.lab_fname.Text = "Filename:"
        '
        'but_save
        '
        Me.but_save.Location = New System.Drawing.Point(371, 209)
        Me.but_save.Name = "but_save"
        Me.but_save.Size = New System.Drawing.Size(75, 23)
        Me.but_save.TabIndex = 1
        Me.but_save.Text = "Save"
        Me.but_save.UseVisualStyleBackColor = True
        '
        'dg_append
        '
        Me.dg_append.AllowUserToAddRows = False
        Me.dg_append.AllowUserToDeleteRows = False
        Me.dg_append.AllowUserToResizeColumns = False
        Me.dg_append.AllowUserToResizeRows = False
        Me.dg_append.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_append.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_append.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Append, Me.Setting, Me.Value, Me.Oldvalue})
        Me.dg_append.Location = New System.Drawing.Point(9, 59)
        Me.dg_append.Name = "dg_append"
        Me.dg_append.Size = New System.Drawing.Size(356, 173)
        Me.dg_append.TabIndex = 0
        '
        'Append
        '
        Me.Append.FillWeight = 45.68528!
        Me.Append.HeaderText = "Append"
        Me.Append.Name = "Append"
        '
        'Setting
        '
        Me.Setting.FillWeight = 127.1574!
        Me.Setting.HeaderText = "Setting"
        Me.Setting.Name = "Setting"
        Me.Setting.ReadOnly = True
        '
        'Value
        '
        Me.Value.FillWeight = 127.1574!
        Me.Value.HeaderText = "Value"
        Me.Value.MaxInputLength = 30
        Me.Value.Name = "Value"
        '
        'Oldvalue
        '
        Me.Oldvalue.HeaderText = "OldVal"
        Me.Oldvalue.Name = "Oldvalue"
        Me.Oldvalue.ReadOnly = True
        Me.Oldvalue.Visible = False
        '
        'badlytagged
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 512)
        Me.Controls.Add(Me.gb_edituntagged)
        Me.Controls.Add(Me.gb_listuntagged)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(498, 548)
        Me.Name = "badlytagged"
        Me.Text = "dorvinex.org Badly Tagged Editor"
        Me.gb_listuntagged.ResumeLayout(False)
        Me.gb_listuntagged.PerformLayout()
        CType(Me.fl_untagged, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_edituntagged.ResumeLayout(False)
        Me.gb_edituntagged.PerformLayout()
        CType(Me.dg_append, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gb_listuntagged As System.Windows.Forms.GroupBox
    Friend WithEvents lab_fileswithout As System.Windows.Forms.Label
    Friend WithEvents lb_fileswithout As System.Windows.Forms.ListBox
    Friend WithEvents gb_edituntagged As System.Windows.Forms.GroupBox
    Friend WithEvents dg_append As System.Windows.Forms.DataGridView
    Friend WithEvents fl_untagged As System.Windows.Forms.DataGridView
    Friend WithEvents fname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Artist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Album As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fnamedummy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents but_save As System.Windows.Forms.Button
    Friend WithEvents Append As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Setting As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Oldvalue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lab_fname As System.Windows.Forms.Label
End Class
