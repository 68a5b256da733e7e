<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Software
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Software))
        Me.FolderBrowserI = New System.Windows.Forms.FolderBrowserDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.AboutButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BugBut = New System.Windows.Forms.ToolStripButton
        Me.UpdateBut = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.LangBut = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserO = New System.Windows.Forms.FolderBrowserDialog
        Me.txt_OutputDirectory = New System.Windows.Forms.Label
        Me.ButChooseOutput = New System.Windows.Forms.Button
        Me.OutputDirInfo = New System.Windows.Forms.Label
        Me.FolderStructure = New System.Windows.Forms.TextBox
        Me.FormatUpper = New System.Windows.Forms.Label
        Me.FileFormatUpper = New System.Windows.Forms.Label
        Me.Mp3format = New System.Windows.Forms.TextBox
        Me.slash = New System.Windows.Forms.Label
        Me.StartBut = New System.Windows.Forms.Button
        Me.CurAction = New System.Windows.Forms.Label
        Me.gb_output = New System.Windows.Forms.GroupBox
        Me.fextensiontxt = New System.Windows.Forms.Label
        Me.delaftertransfer = New System.Windows.Forms.CheckBox
        Me.ButChooseDir = New System.Windows.Forms.Button
        Me.ScanFiles = New System.Windows.Forms.Button
        Me.DeleteSelBut = New System.Windows.Forms.Button
        Me.DeleteAllBut = New System.Windows.Forms.Button
        Me.gb_input = New System.Windows.Forms.GroupBox
        Me.exampletxt = New System.Windows.Forms.Label
        Me.lab_example = New System.Windows.Forms.Label
        Me.but_ListUntaggedFiles = New System.Windows.Forms.Button
        Me.genretxt = New System.Windows.Forms.Label
        Me.GenreLabel = New System.Windows.Forms.Label
        Me.yeartxt = New System.Windows.Forms.Label
        Me.YearLabel = New System.Windows.Forms.Label
        Me.tracknrtxt = New System.Windows.Forms.Label
        Me.TracknrLabel = New System.Windows.Forms.Label
        Me.OriginalLabel = New System.Windows.Forms.Label
        Me.firstlettertxt = New System.Windows.Forms.Label
        Me.Firstletterlabel = New System.Windows.Forms.Label
        Me.Fnametxt = New System.Windows.Forms.Label
        Me.Albumtxt = New System.Windows.Forms.Label
        Me.AlbumLabel = New System.Windows.Forms.Label
        Me.Titletxt = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.ArtistLabel = New System.Windows.Forms.Label
        Me.Artisttxt = New System.Windows.Forms.Label
        Me.FileCount = New System.Windows.Forms.Label
        Me.FileList2 = New System.Windows.Forms.DataGridView
        Me.fname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Artist = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Album = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fnamedummy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gb_logfile = New System.Windows.Forms.GroupBox
        Me.viewlogfiles = New System.Windows.Forms.Button
        Me.DoLog = New System.Windows.Forms.CheckBox
        Me.chksucces = New System.Windows.Forms.CheckBox
        Me.FolderBrowserLD = New System.Windows.Forms.FolderBrowserDialog
        Me.gb_profiles = New System.Windows.Forms.GroupBox
        Me.but_saveprofile = New System.Windows.Forms.Button
        Me.but_delprofile = New System.Windows.Forms.Button
        Me.but_loadprofile = New System.Windows.Forms.Button
        Me.lb_profiles = New System.Windows.Forms.ListBox
        Me.FileBrowserI = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.gb_output.SuspendLayout()
        Me.gb_input.SuspendLayout()
        CType(Me.FileList2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_logfile.SuspendLayout()
        Me.gb_profiles.SuspendLayout()
        Me.SuspendLayout()
        '
        'FolderBrowserI
        '
        Me.FolderBrowserI.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBar, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 624)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(653, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ProgressBar
        '
        Me.ProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProgressBar.Size = New System.Drawing.Size(540, 16)
        Me.ProgressBar.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel1.Text = "dorvinex.org"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutButton, Me.ToolStripSeparator1, Me.BugBut, Me.UpdateBut, Me.ToolStripSeparator2, Me.LangBut, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(653, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'AboutButton
        '
        Me.AboutButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AboutButton.Image = CType(resources.GetObject("AboutButton.Image"), System.Drawing.Image)
        Me.AboutButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AboutButton.Name = "AboutButton"
        Me.AboutButton.Size = New System.Drawing.Size(23, 22)
        Me.AboutButton.Text = "About .."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BugBut
        '
        Me.BugBut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BugBut.Image = CType(resources.GetObject("BugBut.Image"), System.Drawing.Image)
        Me.BugBut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BugBut.Name = "BugBut"
        Me.BugBut.Size = New System.Drawing.Size(23, 22)
        Me.BugBut.Text = "Report Bug.."
        '
        'UpdateBut
        '
        Me.UpdateBut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UpdateBut.Image = CType(resources.GetObject("UpdateBut.Image"), System.Drawing.Image)
        Me.UpdateBut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UpdateBut.Name = "UpdateBut"
        Me.UpdateBut.Size = New System.Drawing.Size(23, 22)
        Me.UpdateBut.Text = "Check for Updates online"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'LangBut
        '
        Me.LangBut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LangBut.Image = CType(resources.GetObject("LangBut.Image"), System.Drawing.Image)
        Me.LangBut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LangBut.Name = "LangBut"
        Me.LangBut.Size = New System.Drawing.Size(23, 22)
        Me.LangBut.Text = "ToolStripButton1"
        Me.LangBut.ToolTipText = "Language"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(475, 22)
        Me.ToolStripLabel1.Text = "                                                                     " & _
            "                                                                       " & _
            "                       "
        '
        'Timer
        '
        '
        'txt_OutputDirectory
        '
        Me.txt_OutputDirectory.AutoSize = True
        Me.txt_OutputDirectory.Location = New System.Drawing.Point(6, 16)
        Me.txt_OutputDirectory.Name = "txt_OutputDirectory"
        Me.txt_OutputDirectory.Size = New System.Drawing.Size(87, 13)
        Me.txt_OutputDirectory.TabIndex = 1
        Me.txt_OutputDirectory.Text = "Output Directory:"
        '
        'ButChooseOutput
        '
        Me.ButChooseOutput.Location = New System.Drawing.Point(6, 32)
        Me.ButChooseOutput.Name = "ButChooseOutput"
        Me.ButChooseOutput.Size = New System.Drawing.Size(91, 23)
        Me.ButChooseOutput.TabIndex = 2
        Me.ButChooseOutput.Text = "Choose.."
        Me.ButChooseOutput.UseVisualStyleBackColor = True
        '
        'OutputDirInfo
        '
        Me.OutputDirInfo.AutoSize = True
        Me.OutputDirInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputDirInfo.Location = New System.Drawing.Point(96, 16)
        Me.OutputDirInfo.Name = "OutputDirInfo"
        Me.OutputDirInfo.Size = New System.Drawing.Size(84, 13)
        Me.OutputDirInfo.TabIndex = 3
        Me.OutputDirInfo.Text = "(None Chosen..)"
        '
        'FolderStructure
        '
        Me.FolderStructure.Location = New System.Drawing.Point(6, 74)
        Me.FolderStructure.Name = "FolderStructure"
        Me.FolderStructure.Size = New System.Drawing.Size(210, 20)
        Me.FolderStructure.TabIndex = 4
        Me.FolderStructure.Text = "%firstletter%\%artist%"
        '
        'FormatUpper
        '
        Me.FormatUpper.AutoSize = True
        Me.FormatUpper.Location = New System.Drawing.Point(6, 58)
        Me.FormatUpper.Name = "FormatUpper"
        Me.FormatUpper.Size = New System.Drawing.Size(210, 13)
        Me.FormatUpper.TabIndex = 5
        Me.FormatUpper.Text = "Folder Structure: (eg: %firstletter%\%artist%)"
        '
        'FileFormatUpper
        '
        Me.FileFormatUpper.AutoSize = True
        Me.FileFormatUpper.Location = New System.Drawing.Point(219, 58)
        Me.FileFormatUpper.Name = "FileFormatUpper"
        Me.FileFormatUpper.Size = New System.Drawing.Size(189, 13)
        Me.FileFormatUpper.TabIndex = 6
        Me.FileFormatUpper.Text = "Mp3 Format: (eg: %original% or %title%)"
        '
        'Mp3format
        '
        Me.Mp3format.Location = New System.Drawing.Point(222, 74)
        Me.Mp3format.Name = "Mp3format"
        Me.Mp3format.Size = New System.Drawing.Size(194, 20)
        Me.Mp3format.TabIndex = 7
        Me.Mp3format.Text = "%original%"
        '
        'slash
        '
        Me.slash.AutoSize = True
        Me.slash.Location = New System.Drawing.Point(213, 77)
        Me.slash.Name = "slash"
        Me.slash.Size = New System.Drawing.Size(12, 13)
        Me.slash.TabIndex = 9
        Me.slash.Text = "\"
        '
        'StartBut
        '
        Me.StartBut.Location = New System.Drawing.Point(463, 72)
        Me.StartBut.Name = "StartBut"
        Me.StartBut.Size = New System.Drawing.Size(114, 23)
        Me.StartBut.TabIndex = 10
        Me.StartBut.Text = "Start"
        Me.StartBut.UseVisualStyleBackColor = True
        '
        'CurAction
        '
        Me.CurAction.AutoSize = True
        Me.CurAction.Location = New System.Drawing.Point(6, 120)
        Me.CurAction.Name = "CurAction"
        Me.CurAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CurAction.Size = New System.Drawing.Size(97, 13)
        Me.CurAction.TabIndex = 11
        Me.CurAction.Text = "Waiting for Action.."
        '
        'gb_output
        '
        Me.gb_output.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_output.Controls.Add(Me.fextensiontxt)
        Me.gb_output.Controls.Add(Me.delaftertransfer)
        Me.gb_output.Controls.Add(Me.CurAction)
        Me.gb_output.Controls.Add(Me.StartBut)
        Me.gb_output.Controls.Add(Me.slash)
        Me.gb_output.Controls.Add(Me.Mp3format)
        Me.gb_output.Controls.Add(Me.FileFormatUpper)
        Me.gb_output.Controls.Add(Me.FormatUpper)
        Me.gb_output.Controls.Add(Me.FolderStructure)
        Me.gb_output.Controls.Add(Me.OutputDirInfo)
        Me.gb_output.Controls.Add(Me.ButChooseOutput)
        Me.gb_output.Controls.Add(Me.txt_OutputDirectory)
        Me.gb_output.Location = New System.Drawing.Point(8, 483)
        Me.gb_output.Name = "gb_output"
        Me.gb_output.Size = New System.Drawing.Size(633, 138)
        Me.gb_output.TabIndex = 5
        Me.gb_output.TabStop = False
        Me.gb_output.Text = "Output"
        '
        'fextensiontxt
        '
        Me.fextensiontxt.AutoSize = True
        Me.fextensiontxt.Location = New System.Drawing.Point(422, 77)
        Me.fextensiontxt.Name = "fextensiontxt"
        Me.fextensiontxt.Size = New System.Drawing.Size(30, 13)
        Me.fextensiontxt.TabIndex = 17
        Me.fextensiontxt.Text = ".mp3"
        '
        'delaftertransfer
        '
        Me.delaftertransfer.AutoSize = True
        Me.delaftertransfer.Location = New System.Drawing.Point(9, 100)
        Me.delaftertransfer.Name = "delaftertransfer"
        Me.delaftertransfer.Size = New System.Drawing.Size(281, 17)
        Me.delaftertransfer.TabIndex = 12
        Me.delaftertransfer.Text = "Delete input-files after succes transfer to new location."
        Me.delaftertransfer.UseVisualStyleBackColor = True
        '
        'ButChooseDir
        '
        Me.ButChooseDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButChooseDir.Location = New System.Drawing.Point(515, 33)
        Me.ButChooseDir.Name = "ButChooseDir"
        Me.ButChooseDir.Size = New System.Drawing.Size(112, 23)
        Me.ButChooseDir.TabIndex = 2
        Me.ButChooseDir.Text = "Add Directory"
        Me.ButChooseDir.UseVisualStyleBackColor = True
        '
        'ScanFiles
        '
        Me.ScanFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScanFiles.Location = New System.Drawing.Point(515, 62)
        Me.ScanFiles.Name = "ScanFiles"
        Me.ScanFiles.Size = New System.Drawing.Size(112, 20)
        Me.ScanFiles.TabIndex = 3
        Me.ScanFiles.Text = "Add Seperate Files"
        Me.ScanFiles.UseVisualStyleBackColor = True
        '
        'DeleteSelBut
        '
        Me.DeleteSelBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteSelBut.Location = New System.Drawing.Point(517, 109)
        Me.DeleteSelBut.Name = "DeleteSelBut"
        Me.DeleteSelBut.Size = New System.Drawing.Size(110, 20)
        Me.DeleteSelBut.TabIndex = 9
        Me.DeleteSelBut.Text = "Delete Selected"
        Me.DeleteSelBut.UseVisualStyleBackColor = True
        '
        'DeleteAllBut
        '
        Me.DeleteAllBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteAllBut.Location = New System.Drawing.Point(517, 135)
        Me.DeleteAllBut.Name = "DeleteAllBut"
        Me.DeleteAllBut.Size = New System.Drawing.Size(110, 20)
        Me.DeleteAllBut.TabIndex = 10
        Me.DeleteAllBut.Text = "Delete All"
        Me.DeleteAllBut.UseVisualStyleBackColor = True
        '
        'gb_input
        '
        Me.gb_input.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_input.Controls.Add(Me.exampletxt)
        Me.gb_input.Controls.Add(Me.lab_example)
        Me.gb_input.Controls.Add(Me.but_ListUntaggedFiles)
        Me.gb_input.Controls.Add(Me.genretxt)
        Me.gb_input.Controls.Add(Me.GenreLabel)
        Me.gb_input.Controls.Add(Me.yeartxt)
        Me.gb_input.Controls.Add(Me.YearLabel)
        Me.gb_input.Controls.Add(Me.tracknrtxt)
        Me.gb_input.Controls.Add(Me.TracknrLabel)
        Me.gb_input.Controls.Add(Me.OriginalLabel)
        Me.gb_input.Controls.Add(Me.firstlettertxt)
        Me.gb_input.Controls.Add(Me.Firstletterlabel)
        Me.gb_input.Controls.Add(Me.Fnametxt)
        Me.gb_input.Controls.Add(Me.Albumtxt)
        Me.gb_input.Controls.Add(Me.AlbumLabel)
        Me.gb_input.Controls.Add(Me.Titletxt)
        Me.gb_input.Controls.Add(Me.TitleLabel)
        Me.gb_input.Controls.Add(Me.ArtistLabel)
        Me.gb_input.Controls.Add(Me.Artisttxt)
        Me.gb_input.Controls.Add(Me.FileCount)
        Me.gb_input.Controls.Add(Me.FileList2)
        Me.gb_input.Controls.Add(Me.DeleteAllBut)
        Me.gb_input.Controls.Add(Me.DeleteSelBut)
        Me.gb_input.Controls.Add(Me.ScanFiles)
        Me.gb_input.Controls.Add(Me.ButChooseDir)
        Me.gb_input.Location = New System.Drawing.Point(8, 28)
        Me.gb_input.Name = "gb_input"
        Me.gb_input.Size = New System.Drawing.Size(633, 366)
        Me.gb_input.TabIndex = 4
        Me.gb_input.TabStop = False
        Me.gb_input.Text = "Input"
        '
        'exampletxt
        '
        Me.exampletxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.exampletxt.AutoSize = True
        Me.exampletxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exampletxt.Location = New System.Drawing.Point(62, 350)
        Me.exampletxt.Name = "exampletxt"
        Me.exampletxt.Size = New System.Drawing.Size(47, 13)
        Me.exampletxt.TabIndex = 67
        Me.exampletxt.Text = "Example"
        '
        'lab_example
        '
        Me.lab_example.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lab_example.AutoSize = True
        Me.lab_example.Location = New System.Drawing.Point(6, 350)
        Me.lab_example.Name = "lab_example"
        Me.lab_example.Size = New System.Drawing.Size(50, 13)
        Me.lab_example.TabIndex = 66
        Me.lab_example.Text = "Example:"
        Me.lab_example.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'but_ListUntaggedFiles
        '
        Me.but_ListUntaggedFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.but_ListUntaggedFiles.Location = New System.Drawing.Point(515, 184)
        Me.but_ListUntaggedFiles.Name = "but_ListUntaggedFiles"
        Me.but_ListUntaggedFiles.Size = New System.Drawing.Size(110, 49)
        Me.but_ListUntaggedFiles.TabIndex = 65
        Me.but_ListUntaggedFiles.Text = "List Untagged Files"
        Me.but_ListUntaggedFiles.UseVisualStyleBackColor = True
        '
        'genretxt
        '
        Me.genretxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.genretxt.AutoSize = True
        Me.genretxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.genretxt.Location = New System.Drawing.Point(160, 315)
        Me.genretxt.Name = "genretxt"
        Me.genretxt.Size = New System.Drawing.Size(60, 13)
        Me.genretxt.TabIndex = 64
        Me.genretxt.Text = "Genre tag.."
        '
        'GenreLabel
        '
        Me.GenreLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GenreLabel.AutoSize = True
        Me.GenreLabel.Location = New System.Drawing.Point(101, 315)
        Me.GenreLabel.Name = "GenreLabel"
        Me.GenreLabel.Size = New System.Drawing.Size(53, 13)
        Me.GenreLabel.TabIndex = 63
        Me.GenreLabel.Text = "%genre%:"
        Me.GenreLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'yeartxt
        '
        Me.yeartxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.yeartxt.AutoSize = True
        Me.yeartxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.yeartxt.Location = New System.Drawing.Point(161, 302)
        Me.yeartxt.Name = "yeartxt"
        Me.yeartxt.Size = New System.Drawing.Size(53, 13)
        Me.yeartxt.TabIndex = 62
        Me.yeartxt.Text = "Year tag.."
        '
        'YearLabel
        '
        Me.YearLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.YearLabel.AutoSize = True
        Me.YearLabel.Location = New System.Drawing.Point(109, 302)
        Me.YearLabel.Name = "YearLabel"
        Me.YearLabel.Size = New System.Drawing.Size(46, 13)
        Me.YearLabel.TabIndex = 61
        Me.YearLabel.Text = "%year%:"
        Me.YearLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tracknrtxt
        '
        Me.tracknrtxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tracknrtxt.AutoSize = True
        Me.tracknrtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tracknrtxt.Location = New System.Drawing.Point(292, 289)
        Me.tracknrtxt.Name = "tracknrtxt"
        Me.tracknrtxt.Size = New System.Drawing.Size(66, 13)
        Me.tracknrtxt.TabIndex = 60
        Me.tracknrtxt.Text = "Track# tag.."
        '
        'TracknrLabel
        '
        Me.TracknrLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TracknrLabel.AutoSize = True
        Me.TracknrLabel.Location = New System.Drawing.Point(227, 289)
        Me.TracknrLabel.Name = "TracknrLabel"
        Me.TracknrLabel.Size = New System.Drawing.Size(59, 13)
        Me.TracknrLabel.TabIndex = 59
        Me.TracknrLabel.Text = "%tracknr%:"
        '
        'OriginalLabel
        '
        Me.OriginalLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OriginalLabel.AutoSize = True
        Me.OriginalLabel.Location = New System.Drawing.Point(96, 236)
        Me.OriginalLabel.Name = "OriginalLabel"
        Me.OriginalLabel.Size = New System.Drawing.Size(59, 13)
        Me.OriginalLabel.TabIndex = 58
        Me.OriginalLabel.Text = "%original%:"
        Me.OriginalLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'firstlettertxt
        '
        Me.firstlettertxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.firstlettertxt.AutoSize = True
        Me.firstlettertxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.firstlettertxt.Location = New System.Drawing.Point(161, 289)
        Me.firstlettertxt.Name = "firstlettertxt"
        Me.firstlettertxt.Size = New System.Drawing.Size(62, 13)
        Me.firstlettertxt.TabIndex = 57
        Me.firstlettertxt.Text = "First Letter.."
        '
        'Firstletterlabel
        '
        Me.Firstletterlabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Firstletterlabel.AutoSize = True
        Me.Firstletterlabel.Location = New System.Drawing.Point(90, 289)
        Me.Firstletterlabel.Name = "Firstletterlabel"
        Me.Firstletterlabel.Size = New System.Drawing.Size(65, 13)
        Me.Firstletterlabel.TabIndex = 56
        Me.Firstletterlabel.Text = "%firstletter%:"
        Me.Firstletterlabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Fnametxt
        '
        Me.Fnametxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Fnametxt.AutoSize = True
        Me.Fnametxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fnametxt.Location = New System.Drawing.Point(161, 236)
        Me.Fnametxt.Name = "Fnametxt"
        Me.Fnametxt.Size = New System.Drawing.Size(183, 13)
        Me.Fnametxt.TabIndex = 55
        Me.Fnametxt.Text = "Filename of the Selected item.."
        '
        'Albumtxt
        '
        Me.Albumtxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Albumtxt.AutoSize = True
        Me.Albumtxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Albumtxt.Location = New System.Drawing.Point(161, 276)
        Me.Albumtxt.Name = "Albumtxt"
        Me.Albumtxt.Size = New System.Drawing.Size(60, 13)
        Me.Albumtxt.TabIndex = 54
        Me.Albumtxt.Text = "Album tag.."
        '
        'AlbumLabel
        '
        Me.AlbumLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AlbumLabel.AutoSize = True
        Me.AlbumLabel.Location = New System.Drawing.Point(101, 276)
        Me.AlbumLabel.Name = "AlbumLabel"
        Me.AlbumLabel.Size = New System.Drawing.Size(54, 13)
        Me.AlbumLabel.TabIndex = 53
        Me.AlbumLabel.Text = "%album%:"
        Me.AlbumLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Titletxt
        '
        Me.Titletxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Titletxt.AutoSize = True
        Me.Titletxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Titletxt.Location = New System.Drawing.Point(161, 263)
        Me.Titletxt.Name = "Titletxt"
        Me.Titletxt.Size = New System.Drawing.Size(51, 13)
        Me.Titletxt.TabIndex = 52
        Me.Titletxt.Text = "Title tag.."
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(113, 263)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(42, 13)
        Me.TitleLabel.TabIndex = 51
        Me.TitleLabel.Text = "%title%:"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ArtistLabel
        '
        Me.ArtistLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ArtistLabel.AutoSize = True
        Me.ArtistLabel.Location = New System.Drawing.Point(107, 250)
        Me.ArtistLabel.Name = "ArtistLabel"
        Me.ArtistLabel.Size = New System.Drawing.Size(48, 13)
        Me.ArtistLabel.TabIndex = 50
        Me.ArtistLabel.Text = "%artist%:"
        Me.ArtistLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Artisttxt
        '
        Me.Artisttxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Artisttxt.AutoSize = True
        Me.Artisttxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Artisttxt.Location = New System.Drawing.Point(161, 250)
        Me.Artisttxt.Name = "Artisttxt"
        Me.Artisttxt.Size = New System.Drawing.Size(54, 13)
        Me.Artisttxt.TabIndex = 49
        Me.Artisttxt.Text = "Artist tag.."
        '
        'FileCount
        '
        Me.FileCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FileCount.AutoSize = True
        Me.FileCount.Location = New System.Drawing.Point(6, 236)
        Me.FileCount.Name = "FileCount"
        Me.FileCount.Size = New System.Drawing.Size(37, 13)
        Me.FileCount.TabIndex = 48
        Me.FileCount.Text = "0 Files"
        '
        'FileList2
        '
        Me.FileList2.AllowDrop = True
        Me.FileList2.AllowUserToAddRows = False
        Me.FileList2.AllowUserToDeleteRows = False
        Me.FileList2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileList2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.FileList2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FileList2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fname, Me.Artist, Me.Title, Me.Album, Me.fnamedummy})
        Me.FileList2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.FileList2.Location = New System.Drawing.Point(9, 19)
        Me.FileList2.Name = "FileList2"
        Me.FileList2.ReadOnly = True
        Me.FileList2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FileList2.Size = New System.Drawing.Size(500, 214)
        Me.FileList2.TabIndex = 47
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
        'gb_logfile
        '
        Me.gb_logfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gb_logfile.Controls.Add(Me.viewlogfiles)
        Me.gb_logfile.Controls.Add(Me.DoLog)
        Me.gb_logfile.Controls.Add(Me.chksucces)
        Me.gb_logfile.Location = New System.Drawing.Point(8, 400)
        Me.gb_logfile.MinimumSize = New System.Drawing.Size(278, 77)
        Me.gb_logfile.Name = "gb_logfile"
        Me.gb_logfile.Size = New System.Drawing.Size(278, 77)
        Me.gb_logfile.TabIndex = 8
        Me.gb_logfile.TabStop = False
        Me.gb_logfile.Text = "Log File"
        '
        'viewlogfiles
        '
        Me.viewlogfiles.Location = New System.Drawing.Point(192, 13)
        Me.viewlogfiles.Name = "viewlogfiles"
        Me.viewlogfiles.Size = New System.Drawing.Size(80, 23)
        Me.viewlogfiles.TabIndex = 17
        Me.viewlogfiles.Text = "View logfiles"
        Me.viewlogfiles.UseVisualStyleBackColor = True
        '
        'DoLog
        '
        Me.DoLog.AutoSize = True
        Me.DoLog.Checked = True
        Me.DoLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DoLog.Location = New System.Drawing.Point(9, 19)
        Me.DoLog.Name = "DoLog"
        Me.DoLog.Size = New System.Drawing.Size(100, 17)
        Me.DoLog.TabIndex = 16
        Me.DoLog.Text = "Create a Logfile"
        Me.DoLog.UseVisualStyleBackColor = True
        '
        'chksucces
        '
        Me.chksucces.AutoSize = True
        Me.chksucces.Location = New System.Drawing.Point(9, 42)
        Me.chksucces.Name = "chksucces"
        Me.chksucces.Size = New System.Drawing.Size(194, 17)
        Me.chksucces.TabIndex = 14
        Me.chksucces.Text = "Also Log successful transferred files"
        Me.chksucces.UseVisualStyleBackColor = True
        '
        'gb_profiles
        '
        Me.gb_profiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_profiles.Controls.Add(Me.but_saveprofile)
        Me.gb_profiles.Controls.Add(Me.but_delprofile)
        Me.gb_profiles.Controls.Add(Me.but_loadprofile)
        Me.gb_profiles.Controls.Add(Me.lb_profiles)
        Me.gb_profiles.Location = New System.Drawing.Point(292, 400)
        Me.gb_profiles.Name = "gb_profiles"
        Me.gb_profiles.Size = New System.Drawing.Size(349, 77)
        Me.gb_profiles.TabIndex = 9
        Me.gb_profiles.TabStop = False
        Me.gb_profiles.Text = "FSM-Profiles"
        '
        'but_saveprofile
        '
        Me.but_saveprofile.Location = New System.Drawing.Point(190, 24)
        Me.but_saveprofile.Name = "but_saveprofile"
        Me.but_saveprofile.Size = New System.Drawing.Size(68, 43)
        Me.but_saveprofile.TabIndex = 6
        Me.but_saveprofile.Text = "Save"
        Me.but_saveprofile.UseVisualStyleBackColor = True
        '
        'but_delprofile
        '
        Me.but_delprofile.Enabled = False
        Me.but_delprofile.Location = New System.Drawing.Point(130, 46)
        Me.but_delprofile.Name = "but_delprofile"
        Me.but_delprofile.Size = New System.Drawing.Size(54, 22)
        Me.but_delprofile.TabIndex = 5
        Me.but_delprofile.Text = "Delete"
        Me.but_delprofile.UseVisualStyleBackColor = True
        '
        'but_loadprofile
        '
        Me.but_loadprofile.Enabled = False
        Me.but_loadprofile.Location = New System.Drawing.Point(130, 24)
        Me.but_loadprofile.Name = "but_loadprofile"
        Me.but_loadprofile.Size = New System.Drawing.Size(54, 22)
        Me.but_loadprofile.TabIndex = 4
        Me.but_loadprofile.Text = "Load"
        Me.but_loadprofile.UseVisualStyleBackColor = True
        '
        'lb_profiles
        '
        Me.lb_profiles.FormattingEnabled = True
        Me.lb_profiles.Location = New System.Drawing.Point(6, 24)
        Me.lb_profiles.Name = "lb_profiles"
        Me.lb_profiles.Size = New System.Drawing.Size(118, 43)
        Me.lb_profiles.TabIndex = 0
        '
        'FileBrowserI
        '
        Me.FileBrowserI.FileName = "*.*"
        '
        'Software
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(653, 646)
        Me.Controls.Add(Me.gb_profiles)
        Me.Controls.Add(Me.gb_logfile)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.gb_output)
        Me.Controls.Add(Me.gb_input)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(621, 627)
        Me.Name = "Software"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Mp3 Folder Structure Maker (by dorvinex.org)"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gb_output.ResumeLayout(False)
        Me.gb_output.PerformLayout()
        Me.gb_input.ResumeLayout(False)
        Me.gb_input.PerformLayout()
        CType(Me.FileList2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_logfile.ResumeLayout(False)
        Me.gb_logfile.PerformLayout()
        Me.gb_profiles.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserI As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents AboutButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FolderBrowserO As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BugBut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpdateBut As System.Windows.Forms.ToolStripButton
    Friend WithEvents txt_OutputDirectory As System.Windows.Forms.Label
    Friend WithEvents ButChooseOutput As System.Windows.Forms.Button
    Friend WithEvents OutputDirInfo As System.Windows.Forms.Label
    Friend WithEvents FolderStructure As System.Windows.Forms.TextBox
    Friend WithEvents FormatUpper As System.Windows.Forms.Label
    Friend WithEvents FileFormatUpper As System.Windows.Forms.Label
    Friend WithEvents Mp3format As System.Windows.Forms.TextBox
    Friend WithEvents slash As System.Windows.Forms.Label
    Friend WithEvents StartBut As System.Windows.Forms.Button
    Friend WithEvents CurAction As System.Windows.Forms.Label
    Friend WithEvents gb_output As System.Windows.Forms.GroupBox
    Friend WithEvents ButChooseDir As System.Windows.Forms.Button
    Friend WithEvents ScanFiles As System.Windows.Forms.Button
    Friend WithEvents DeleteSelBut As System.Windows.Forms.Button
    Friend WithEvents DeleteAllBut As System.Windows.Forms.Button
    Friend WithEvents gb_input As System.Windows.Forms.GroupBox
    Friend WithEvents gb_logfile As System.Windows.Forms.GroupBox
    Friend WithEvents FolderBrowserLD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents chksucces As System.Windows.Forms.CheckBox
    Friend WithEvents DoLog As System.Windows.Forms.CheckBox
    Friend WithEvents delaftertransfer As System.Windows.Forms.CheckBox
    Friend WithEvents fextensiontxt As System.Windows.Forms.Label
    Friend WithEvents gb_profiles As System.Windows.Forms.GroupBox
    Friend WithEvents lb_profiles As System.Windows.Forms.ListBox
    Friend WithEvents but_delprofile As System.Windows.Forms.Button
    Friend WithEvents but_loadprofile As System.Windows.Forms.Button
    Friend WithEvents FileBrowserI As System.Windows.Forms.OpenFileDialog
    Friend WithEvents viewlogfiles As System.Windows.Forms.Button
    Friend WithEvents LangBut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileList2 As System.Windows.Forms.DataGridView
    Friend WithEvents fname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Artist As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Album As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fnamedummy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents but_ListUntaggedFiles As System.Windows.Forms.Button
    Friend WithEvents genretxt As System.Windows.Forms.Label
    Friend WithEvents GenreLabel As System.Windows.Forms.Label
    Friend WithEvents yeartxt As System.Windows.Forms.Label
    Friend WithEvents YearLabel As System.Windows.Forms.Label
    Friend WithEvents tracknrtxt As System.Windows.Forms.Label
    Friend WithEvents TracknrLabel As System.Windows.Forms.Label
    Friend WithEvents OriginalLabel As System.Windows.Forms.Label
    Friend WithEvents firstlettertxt As System.Windows.Forms.Label
    Friend WithEvents Firstletterlabel As System.Windows.Forms.Label
    Friend WithEvents Fnametxt As System.Windows.Forms.Label
    Friend WithEvents Albumtxt As System.Windows.Forms.Label
    Friend WithEvents AlbumLabel As System.Windows.Forms.Label
    Friend WithEvents Titletxt As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ArtistLabel As System.Windows.Forms.Label
    Friend WithEvents Artisttxt As System.Windows.Forms.Label
    Friend WithEvents FileCount As System.Windows.Forms.Label
    Friend WithEvents but_saveprofile As System.Windows.Forms.Button
    Friend WithEvents lab_example As System.Windows.Forms.Label
    Friend WithEvents exampletxt As System.Windows.Forms.Label
End Class
