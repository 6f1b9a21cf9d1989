<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.TabControlMain = New System.Windows.Forms.TabControl()
        Me.TabPageMain = New System.Windows.Forms.TabPage()
        Me.LabelDropFiles = New System.Windows.Forms.Label()
        Me.ListViewMain = New System.Windows.Forms.ListView()
        Me.chlv1FileName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chlv1FilePath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageListForFileList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonAddFiles = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAddFolders = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonConvert = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonRemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonRemoveAll = New System.Windows.Forms.ToolStripButton()
        Me.TabPageSettings = New System.Windows.Forms.TabPage()
        Me.ButtonRestoreDefaults = New System.Windows.Forms.Button()
        Me.GroupBoxSettings = New System.Windows.Forms.GroupBox()
        Me.LabelOutputPDFName = New System.Windows.Forms.Label()
        Me.TextBoxOutputPDFName = New System.Windows.Forms.TextBox()
        Me.RadioButtonOutputMode2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOutputMode1 = New System.Windows.Forms.RadioButton()
        Me.lblQuality = New System.Windows.Forms.Label()
        Me.TrackBarJPGQuality = New System.Windows.Forms.TrackBar()
        Me.LabelQuality = New System.Windows.Forms.Label()
        Me.LabelOutputMode = New System.Windows.Forms.Label()
        Me.CheckBoxViewAfterConversion = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSameAsSource = New System.Windows.Forms.CheckBox()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.TextBoxOutputFolder = New System.Windows.Forms.TextBox()
        Me.LabelOutputDirectory = New System.Windows.Forms.Label()
        Me.StatusStripMain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelFileCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelSpring = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLableProcessText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBarProcessing = New System.Windows.Forms.ToolStripProgressBar()
        Me.FolderBrowserDialogForOutputFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialogForFileList = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialogForFileList = New System.Windows.Forms.FolderBrowserDialog()
        Me.BackgroundWorkerForAddingFiles = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerImageMagick = New System.ComponentModel.BackgroundWorker()
        Me.ToolStripTop = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButtonHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItemViewHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparatorViewHelp = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemVisitWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemContactSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparatorContactSupport = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButtonLicense = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItemBuyLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparatorBuyLicense = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemActivateLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControlMain.SuspendLayout()
        Me.TabPageMain.SuspendLayout()
        Me.ToolStripMain.SuspendLayout()
        Me.TabPageSettings.SuspendLayout()
        Me.GroupBoxSettings.SuspendLayout()
        CType(Me.TrackBarJPGQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStripMain.SuspendLayout()
        Me.ToolStripTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControlMain
        '
        Me.TabControlMain.Controls.Add(Me.TabPageMain)
        Me.TabControlMain.Controls.Add(Me.TabPageSettings)
        Me.TabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlMain.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlMain.HotTrack = True
        Me.TabControlMain.ItemSize = New System.Drawing.Size(100, 30)
        Me.TabControlMain.Location = New System.Drawing.Point(0, 25)
        Me.TabControlMain.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlMain.Multiline = True
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(754, 390)
        Me.TabControlMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControlMain.TabIndex = 1
        '
        'TabPageMain
        '
        Me.TabPageMain.BackColor = System.Drawing.SystemColors.Window
        Me.TabPageMain.Controls.Add(Me.LabelDropFiles)
        Me.TabPageMain.Controls.Add(Me.ListViewMain)
        Me.TabPageMain.Controls.Add(Me.ToolStripMain)
        Me.TabPageMain.Location = New System.Drawing.Point(4, 34)
        Me.TabPageMain.Name = "TabPageMain"
        Me.TabPageMain.Size = New System.Drawing.Size(746, 352)
        Me.TabPageMain.TabIndex = 0
        Me.TabPageMain.Text = "Converter"
        '
        'LabelDropFiles
        '
        Me.LabelDropFiles.AllowDrop = True
        Me.LabelDropFiles.AutoSize = True
        Me.LabelDropFiles.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDropFiles.Location = New System.Drawing.Point(246, 165)
        Me.LabelDropFiles.Name = "LabelDropFiles"
        Me.LabelDropFiles.Size = New System.Drawing.Size(254, 23)
        Me.LabelDropFiles.TabIndex = 4
        Me.LabelDropFiles.Text = "Drag and Drop Files Here"
        '
        'ListViewMain
        '
        Me.ListViewMain.AllowDrop = True
        Me.ListViewMain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chlv1FileName, Me.chlv1FilePath})
        Me.ListViewMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewMain.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewMain.FullRowSelect = True
        Me.ListViewMain.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewMain.Location = New System.Drawing.Point(0, 25)
        Me.ListViewMain.Name = "ListViewMain"
        Me.ListViewMain.ShowItemToolTips = True
        Me.ListViewMain.Size = New System.Drawing.Size(746, 327)
        Me.ListViewMain.SmallImageList = Me.ImageListForFileList
        Me.ListViewMain.TabIndex = 1
        Me.ListViewMain.UseCompatibleStateImageBehavior = False
        Me.ListViewMain.View = System.Windows.Forms.View.List
        '
        'chlv1FileName
        '
        Me.chlv1FileName.Text = "Name"
        Me.chlv1FileName.Width = 300
        '
        'chlv1FilePath
        '
        Me.chlv1FilePath.Text = "Location"
        Me.chlv1FilePath.Width = 400
        '
        'ImageListForFileList
        '
        Me.ImageListForFileList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListForFileList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListForFileList.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolStripMain
        '
        Me.ToolStripMain.AllowMerge = False
        Me.ToolStripMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonAddFiles, Me.ToolStripSeparator4, Me.ToolStripButtonAddFolders, Me.ToolStripSeparator5, Me.ToolStripButtonConvert, Me.ToolStripSeparator6, Me.ToolStripButtonMoveUp, Me.ToolStripSeparator7, Me.ToolStripButtonMoveDown, Me.ToolStripSeparator8, Me.ToolStripButtonRemove, Me.ToolStripSeparator9, Me.ToolStripButtonRemoveAll})
        Me.ToolStripMain.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripMain.Name = "ToolStripMain"
        Me.ToolStripMain.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripMain.Size = New System.Drawing.Size(746, 25)
        Me.ToolStripMain.TabIndex = 2
        Me.ToolStripMain.Text = "ToolStrip1"
        '
        'ToolStripButtonAddFiles
        '
        Me.ToolStripButtonAddFiles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddFiles.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonAddFiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButtonAddFiles.Image = CType(resources.GetObject("ToolStripButtonAddFiles.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddFiles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddFiles.Name = "ToolStripButtonAddFiles"
        Me.ToolStripButtonAddFiles.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripButtonAddFiles.Text = "&Add Files"
        Me.ToolStripButtonAddFiles.ToolTipText = "Add files to the list"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonAddFolders
        '
        Me.ToolStripButtonAddFolders.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddFolders.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonAddFolders.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButtonAddFolders.Image = CType(resources.GetObject("ToolStripButtonAddFolders.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddFolders.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddFolders.Name = "ToolStripButtonAddFolders"
        Me.ToolStripButtonAddFolders.Size = New System.Drawing.Size(85, 22)
        Me.ToolStripButtonAddFolders.Text = "Add &Folders"
        Me.ToolStripButtonAddFolders.ToolTipText = "Add folders to the list"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonConvert
        '
        Me.ToolStripButtonConvert.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStripButtonConvert.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonConvert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButtonConvert.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButtonConvert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonConvert.Name = "ToolStripButtonConvert"
        Me.ToolStripButtonConvert.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripButtonConvert.Text = "&Convert"
        Me.ToolStripButtonConvert.ToolTipText = "Start conversion"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonMoveUp
        '
        Me.ToolStripButtonMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonMoveUp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonMoveUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButtonMoveUp.Image = CType(resources.GetObject("ToolStripButtonMoveUp.Image"), System.Drawing.Image)
        Me.ToolStripButtonMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonMoveUp.Name = "ToolStripButtonMoveUp"
        Me.ToolStripButtonMoveUp.Size = New System.Drawing.Size(65, 22)
        Me.ToolStripButtonMoveUp.Text = "Move &Up"
        Me.ToolStripButtonMoveUp.ToolTipText = "Move up selected file"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonMoveDown
        '
        Me.ToolStripButtonMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonMoveDown.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonMoveDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButtonMoveDown.Image = CType(resources.GetObject("ToolStripButtonMoveDown.Image"), System.Drawing.Image)
        Me.ToolStripButtonMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonMoveDown.Name = "ToolStripButtonMoveDown"
        Me.ToolStripButtonMoveDown.Size = New System.Drawing.Size(84, 22)
        Me.ToolStripButtonMoveDown.Text = "Move &Down"
        Me.ToolStripButtonMoveDown.ToolTipText = "Move down selected file"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonRemove
        '
        Me.ToolStripButtonRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonRemove.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButtonRemove.Image = CType(resources.GetObject("ToolStripButtonRemove.Image"), System.Drawing.Image)
        Me.ToolStripButtonRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRemove.Name = "ToolStripButtonRemove"
        Me.ToolStripButtonRemove.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripButtonRemove.Text = "&Remove"
        Me.ToolStripButtonRemove.ToolTipText = "Remove selected files from the list"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonRemoveAll
        '
        Me.ToolStripButtonRemoveAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonRemoveAll.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonRemoveAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButtonRemoveAll.Image = CType(resources.GetObject("ToolStripButtonRemoveAll.Image"), System.Drawing.Image)
        Me.ToolStripButtonRemoveAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRemoveAll.Name = "ToolStripButtonRemoveAll"
        Me.ToolStripButtonRemoveAll.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripButtonRemoveAll.Text = "Re&move All"
        Me.ToolStripButtonRemoveAll.ToolTipText = "Remove all files from the list"
        '
        'TabPageSettings
        '
        Me.TabPageSettings.BackColor = System.Drawing.SystemColors.Window
        Me.TabPageSettings.Controls.Add(Me.ButtonRestoreDefaults)
        Me.TabPageSettings.Controls.Add(Me.GroupBoxSettings)
        Me.TabPageSettings.Location = New System.Drawing.Point(4, 34)
        Me.TabPageSettings.Name = "TabPageSettings"
        Me.TabPageSettings.Size = New System.Drawing.Size(746, 352)
        Me.TabPageSettings.TabIndex = 1
        Me.TabPageSettings.Text = "Settings"
        '
        'ButtonRestoreDefaults
        '
        Me.ButtonRestoreDefaults.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRestoreDefaults.Location = New System.Drawing.Point(592, 303)
        Me.ButtonRestoreDefaults.Name = "ButtonRestoreDefaults"
        Me.ButtonRestoreDefaults.Size = New System.Drawing.Size(133, 32)
        Me.ButtonRestoreDefaults.TabIndex = 1
        Me.ButtonRestoreDefaults.Text = "&Restore Defaults"
        Me.ButtonRestoreDefaults.UseVisualStyleBackColor = True
        '
        'GroupBoxSettings
        '
        Me.GroupBoxSettings.Controls.Add(Me.LabelOutputPDFName)
        Me.GroupBoxSettings.Controls.Add(Me.TextBoxOutputPDFName)
        Me.GroupBoxSettings.Controls.Add(Me.RadioButtonOutputMode2)
        Me.GroupBoxSettings.Controls.Add(Me.RadioButtonOutputMode1)
        Me.GroupBoxSettings.Controls.Add(Me.lblQuality)
        Me.GroupBoxSettings.Controls.Add(Me.TrackBarJPGQuality)
        Me.GroupBoxSettings.Controls.Add(Me.LabelQuality)
        Me.GroupBoxSettings.Controls.Add(Me.LabelOutputMode)
        Me.GroupBoxSettings.Controls.Add(Me.CheckBoxViewAfterConversion)
        Me.GroupBoxSettings.Controls.Add(Me.CheckBoxSameAsSource)
        Me.GroupBoxSettings.Controls.Add(Me.ButtonOpen)
        Me.GroupBoxSettings.Controls.Add(Me.ButtonBrowse)
        Me.GroupBoxSettings.Controls.Add(Me.TextBoxOutputFolder)
        Me.GroupBoxSettings.Controls.Add(Me.LabelOutputDirectory)
        Me.GroupBoxSettings.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSettings.Location = New System.Drawing.Point(17, 20)
        Me.GroupBoxSettings.Name = "GroupBoxSettings"
        Me.GroupBoxSettings.Size = New System.Drawing.Size(709, 277)
        Me.GroupBoxSettings.TabIndex = 0
        Me.GroupBoxSettings.TabStop = False
        Me.GroupBoxSettings.Text = "Settings"
        '
        'LabelOutputPDFName
        '
        Me.LabelOutputPDFName.AutoSize = True
        Me.LabelOutputPDFName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOutputPDFName.Location = New System.Drawing.Point(157, 156)
        Me.LabelOutputPDFName.Name = "LabelOutputPDFName"
        Me.LabelOutputPDFName.Size = New System.Drawing.Size(107, 13)
        Me.LabelOutputPDFName.TabIndex = 2
        Me.LabelOutputPDFName.Text = "Output PDF name"
        '
        'TextBoxOutputPDFName
        '
        Me.TextBoxOutputPDFName.Enabled = False
        Me.TextBoxOutputPDFName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxOutputPDFName.Location = New System.Drawing.Point(270, 153)
        Me.TextBoxOutputPDFName.Name = "TextBoxOutputPDFName"
        Me.TextBoxOutputPDFName.Size = New System.Drawing.Size(217, 21)
        Me.TextBoxOutputPDFName.TabIndex = 9
        '
        'RadioButtonOutputMode2
        '
        Me.RadioButtonOutputMode2.AutoSize = True
        Me.RadioButtonOutputMode2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonOutputMode2.Location = New System.Drawing.Point(139, 130)
        Me.RadioButtonOutputMode2.Name = "RadioButtonOutputMode2"
        Me.RadioButtonOutputMode2.Size = New System.Drawing.Size(184, 17)
        Me.RadioButtonOutputMode2.TabIndex = 8
        Me.RadioButtonOutputMode2.TabStop = True
        Me.RadioButtonOutputMode2.Text = "Combine all JPG to one PDF"
        Me.RadioButtonOutputMode2.UseVisualStyleBackColor = True
        '
        'RadioButtonOutputMode1
        '
        Me.RadioButtonOutputMode1.AutoSize = True
        Me.RadioButtonOutputMode1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonOutputMode1.Location = New System.Drawing.Point(139, 180)
        Me.RadioButtonOutputMode1.Name = "RadioButtonOutputMode1"
        Me.RadioButtonOutputMode1.Size = New System.Drawing.Size(220, 17)
        Me.RadioButtonOutputMode1.TabIndex = 7
        Me.RadioButtonOutputMode1.TabStop = True
        Me.RadioButtonOutputMode1.Text = "Create separate PDF for each JPG"
        Me.RadioButtonOutputMode1.UseVisualStyleBackColor = True
        '
        'lblQuality
        '
        Me.lblQuality.AutoSize = True
        Me.lblQuality.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuality.Location = New System.Drawing.Point(298, 226)
        Me.lblQuality.Name = "lblQuality"
        Me.lblQuality.Size = New System.Drawing.Size(33, 13)
        Me.lblQuality.TabIndex = 12
        Me.lblQuality.Text = "75%"
        '
        'TrackBarJPGQuality
        '
        Me.TrackBarJPGQuality.LargeChange = 2
        Me.TrackBarJPGQuality.Location = New System.Drawing.Point(139, 226)
        Me.TrackBarJPGQuality.Maximum = 100
        Me.TrackBarJPGQuality.Minimum = 1
        Me.TrackBarJPGQuality.Name = "TrackBarJPGQuality"
        Me.TrackBarJPGQuality.Size = New System.Drawing.Size(153, 45)
        Me.TrackBarJPGQuality.TabIndex = 11
        Me.TrackBarJPGQuality.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBarJPGQuality.Value = 75
        '
        'LabelQuality
        '
        Me.LabelQuality.AutoSize = True
        Me.LabelQuality.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQuality.Location = New System.Drawing.Point(38, 226)
        Me.LabelQuality.Name = "LabelQuality"
        Me.LabelQuality.Size = New System.Drawing.Size(77, 13)
        Me.LabelQuality.TabIndex = 10
        Me.LabelQuality.Text = "JPG Quality:"
        '
        'LabelOutputMode
        '
        Me.LabelOutputMode.AutoSize = True
        Me.LabelOutputMode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOutputMode.Location = New System.Drawing.Point(31, 134)
        Me.LabelOutputMode.Name = "LabelOutputMode"
        Me.LabelOutputMode.Size = New System.Drawing.Size(84, 13)
        Me.LabelOutputMode.TabIndex = 6
        Me.LabelOutputMode.Text = "Output Mode:"
        '
        'CheckBoxViewAfterConversion
        '
        Me.CheckBoxViewAfterConversion.AutoSize = True
        Me.CheckBoxViewAfterConversion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxViewAfterConversion.Location = New System.Drawing.Point(139, 93)
        Me.CheckBoxViewAfterConversion.Name = "CheckBoxViewAfterConversion"
        Me.CheckBoxViewAfterConversion.Size = New System.Drawing.Size(230, 17)
        Me.CheckBoxViewAfterConversion.TabIndex = 5
        Me.CheckBoxViewAfterConversion.Text = "Open output folder after conversion"
        Me.CheckBoxViewAfterConversion.UseVisualStyleBackColor = True
        '
        'CheckBoxSameAsSource
        '
        Me.CheckBoxSameAsSource.AutoSize = True
        Me.CheckBoxSameAsSource.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSameAsSource.Location = New System.Drawing.Point(139, 70)
        Me.CheckBoxSameAsSource.Name = "CheckBoxSameAsSource"
        Me.CheckBoxSameAsSource.Size = New System.Drawing.Size(226, 17)
        Me.CheckBoxSameAsSource.TabIndex = 4
        Me.CheckBoxSameAsSource.Text = "Save to same folder as original file"
        Me.CheckBoxSameAsSource.UseVisualStyleBackColor = True
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOpen.Location = New System.Drawing.Point(591, 40)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(87, 25)
        Me.ButtonOpen.TabIndex = 3
        Me.ButtonOpen.Text = "&Open"
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowse.Location = New System.Drawing.Point(498, 39)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(87, 25)
        Me.ButtonBrowse.TabIndex = 2
        Me.ButtonBrowse.Text = "&Browse..."
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'TextBoxOutputFolder
        '
        Me.TextBoxOutputFolder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxOutputFolder.Location = New System.Drawing.Point(139, 43)
        Me.TextBoxOutputFolder.Name = "TextBoxOutputFolder"
        Me.TextBoxOutputFolder.ReadOnly = True
        Me.TextBoxOutputFolder.Size = New System.Drawing.Size(348, 21)
        Me.TextBoxOutputFolder.TabIndex = 1
        '
        'LabelOutputDirectory
        '
        Me.LabelOutputDirectory.AutoSize = True
        Me.LabelOutputDirectory.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOutputDirectory.Location = New System.Drawing.Point(26, 46)
        Me.LabelOutputDirectory.Name = "LabelOutputDirectory"
        Me.LabelOutputDirectory.Size = New System.Drawing.Size(89, 13)
        Me.LabelOutputDirectory.TabIndex = 0
        Me.LabelOutputDirectory.Text = "Output Folder:"
        '
        'StatusStripMain
        '
        Me.StatusStripMain.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelFileCount, Me.ToolStripStatusLabelSpring, Me.ToolStripStatusLableProcessText, Me.ToolStripProgressBarProcessing})
        Me.StatusStripMain.Location = New System.Drawing.Point(0, 415)
        Me.StatusStripMain.Name = "StatusStripMain"
        Me.StatusStripMain.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStripMain.Size = New System.Drawing.Size(754, 22)
        Me.StatusStripMain.TabIndex = 2
        Me.StatusStripMain.Text = "ss1"
        '
        'ToolStripStatusLabelFileCount
        '
        Me.ToolStripStatusLabelFileCount.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabelFileCount.Name = "ToolStripStatusLabelFileCount"
        Me.ToolStripStatusLabelFileCount.Size = New System.Drawing.Size(51, 17)
        Me.ToolStripStatusLabelFileCount.Text = "0 Items"
        '
        'ToolStripStatusLabelSpring
        '
        Me.ToolStripStatusLabelSpring.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabelSpring.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabelSpring.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabelSpring.Name = "ToolStripStatusLabelSpring"
        Me.ToolStripStatusLabelSpring.Size = New System.Drawing.Size(499, 17)
        Me.ToolStripStatusLabelSpring.Spring = True
        Me.ToolStripStatusLabelSpring.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLableProcessText
        '
        Me.ToolStripStatusLableProcessText.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLableProcessText.Name = "ToolStripStatusLableProcessText"
        Me.ToolStripStatusLableProcessText.Size = New System.Drawing.Size(80, 17)
        Me.ToolStripStatusLableProcessText.Text = "Processing..."
        '
        'ToolStripProgressBarProcessing
        '
        Me.ToolStripProgressBarProcessing.MarqueeAnimationSpeed = 50
        Me.ToolStripProgressBarProcessing.Name = "ToolStripProgressBarProcessing"
        Me.ToolStripProgressBarProcessing.Size = New System.Drawing.Size(105, 16)
        '
        'OpenFileDialogForFileList
        '
        Me.OpenFileDialogForFileList.Filter = "JPEG Files (*.JPG, *.JPEG, *.JPE, *.JFIF)|*.JPG;*JPEG;*JPE;*JFIF"
        Me.OpenFileDialogForFileList.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Me.OpenFileDialogForFileList.Multiselect = True
        Me.OpenFileDialogForFileList.RestoreDirectory = True
        Me.OpenFileDialogForFileList.Title = "Select Files"
        '
        'BackgroundWorkerForAddingFiles
        '
        Me.BackgroundWorkerForAddingFiles.WorkerReportsProgress = True
        Me.BackgroundWorkerForAddingFiles.WorkerSupportsCancellation = True
        '
        'BackgroundWorkerImageMagick
        '
        Me.BackgroundWorkerImageMagick.WorkerReportsProgress = True
        Me.BackgroundWorkerImageMagick.WorkerSupportsCancellation = True
        '
        'ToolStripTop
        '
        Me.ToolStripTop.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButtonHelp, Me.ToolStripDropDownButtonLicense})
        Me.ToolStripTop.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripTop.Name = "ToolStripTop"
        Me.ToolStripTop.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripTop.Size = New System.Drawing.Size(754, 25)
        Me.ToolStripTop.TabIndex = 4
        Me.ToolStripTop.Text = "ToolStripTop"
        '
        'ToolStripDropDownButtonHelp
        '
        Me.ToolStripDropDownButtonHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButtonHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemViewHelp, Me.ToolStripSeparatorViewHelp, Me.ToolStripMenuItemVisitWebsite, Me.ToolStripMenuItemContactSupport, Me.ToolStripSeparatorContactSupport, Me.ToolStripMenuItemAbout})
        Me.ToolStripDropDownButtonHelp.Image = CType(resources.GetObject("ToolStripDropDownButtonHelp.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonHelp.Name = "ToolStripDropDownButtonHelp"
        Me.ToolStripDropDownButtonHelp.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripDropDownButtonHelp.Text = "Help"
        '
        'ToolStripMenuItemViewHelp
        '
        Me.ToolStripMenuItemViewHelp.Name = "ToolStripMenuItemViewHelp"
        Me.ToolStripMenuItemViewHelp.Size = New System.Drawing.Size(186, 22)
        Me.ToolStripMenuItemViewHelp.Text = "View Help"
        '
        'ToolStripSeparatorViewHelp
        '
        Me.ToolStripSeparatorViewHelp.Name = "ToolStripSeparatorViewHelp"
        Me.ToolStripSeparatorViewHelp.Size = New System.Drawing.Size(183, 6)
        '
        'ToolStripMenuItemVisitWebsite
        '
        Me.ToolStripMenuItemVisitWebsite.Name = "ToolStripMenuItemVisitWebsite"
        Me.ToolStripMenuItemVisitWebsite.Size = New System.Drawing.Size(186, 22)
        Me.ToolStripMenuItemVisitWebsite.Text = "Visit Website"
        '
        'ToolStripMenuItemContactSupport
        '
        Me.ToolStripMenuItemContactSupport.Name = "ToolStripMenuItemContactSupport"
        Me.ToolStripMenuItemContactSupport.Size = New System.Drawing.Size(186, 22)
        Me.ToolStripMenuItemContactSupport.Text = "Contact Support"
        '
        'ToolStripSeparatorContactSupport
        '
        Me.ToolStripSeparatorContactSupport.Name = "ToolStripSeparatorContactSupport"
        Me.ToolStripSeparatorContactSupport.Size = New System.Drawing.Size(183, 6)
        '
        'ToolStripMenuItemAbout
        '
        Me.ToolStripMenuItemAbout.Name = "ToolStripMenuItemAbout"
        Me.ToolStripMenuItemAbout.Size = New System.Drawing.Size(186, 22)
        Me.ToolStripMenuItemAbout.Text = "About"
        '
        'ToolStripDropDownButtonLicense
        '
        Me.ToolStripDropDownButtonLicense.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButtonLicense.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemBuyLicense, Me.ToolStripSeparatorBuyLicense, Me.ToolStripMenuItemActivateLicense})
        Me.ToolStripDropDownButtonLicense.Image = CType(resources.GetObject("ToolStripDropDownButtonLicense.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonLicense.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonLicense.Name = "ToolStripDropDownButtonLicense"
        Me.ToolStripDropDownButtonLicense.Size = New System.Drawing.Size(70, 22)
        Me.ToolStripDropDownButtonLicense.Text = "License"
        '
        'ToolStripMenuItemBuyLicense
        '
        Me.ToolStripMenuItemBuyLicense.Name = "ToolStripMenuItemBuyLicense"
        Me.ToolStripMenuItemBuyLicense.Size = New System.Drawing.Size(186, 22)
        Me.ToolStripMenuItemBuyLicense.Text = "Buy License"
        '
        'ToolStripSeparatorBuyLicense
        '
        Me.ToolStripSeparatorBuyLicense.Name = "ToolStripSeparatorBuyLicense"
        Me.ToolStripSeparatorBuyLicense.Size = New System.Drawing.Size(183, 6)
        '
        'ToolStripMenuItemActivateLicense
        '
        Me.ToolStripMenuItemActivateLicense.Name = "ToolStripMenuItemActivateLicense"
        Me.ToolStripMenuItemActivateLicense.Size = New System.Drawing.Size(186, 22)
        Me.ToolStripMenuItemActivateLicense.Text = "Activate License"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(754, 437)
        Me.Controls.Add(Me.TabControlMain)
        Me.Controls.Add(Me.StatusStripMain)
        Me.Controls.Add(Me.ToolStripTop)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(770, 470)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JPG to PDF Converter"
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageMain.ResumeLayout(False)
        Me.TabPageMain.PerformLayout()
        Me.ToolStripMain.ResumeLayout(False)
        Me.ToolStripMain.PerformLayout()
        Me.TabPageSettings.ResumeLayout(False)
        Me.GroupBoxSettings.ResumeLayout(False)
        Me.GroupBoxSettings.PerformLayout()
        CType(Me.TrackBarJPGQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStripMain.ResumeLayout(False)
        Me.StatusStripMain.PerformLayout()
        Me.ToolStripTop.ResumeLayout(False)
        Me.ToolStripTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControlMain As TabControl
    Friend WithEvents TabPageMain As TabPage
    Friend WithEvents TabPageSettings As TabPage
    Friend WithEvents StatusStripMain As StatusStrip
    Friend WithEvents ToolStripStatusLabelSpring As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLableProcessText As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBarProcessing As ToolStripProgressBar
    Friend WithEvents FolderBrowserDialogForOutputFolder As FolderBrowserDialog
    Friend WithEvents GroupBoxSettings As GroupBox
    Friend WithEvents CheckBoxViewAfterConversion As CheckBox
    Friend WithEvents CheckBoxSameAsSource As CheckBox
    Friend WithEvents ButtonOpen As Button
    Friend WithEvents ButtonBrowse As Button
    Friend WithEvents TextBoxOutputFolder As TextBox
    Friend WithEvents LabelOutputDirectory As Label
    Friend WithEvents RadioButtonOutputMode1 As RadioButton
    Friend WithEvents LabelOutputMode As Label
    Friend WithEvents TextBoxOutputPDFName As TextBox
    Friend WithEvents RadioButtonOutputMode2 As RadioButton
    Friend WithEvents LabelQuality As Label
    Friend WithEvents ButtonRestoreDefaults As Button
    Friend WithEvents lblQuality As Label
    Friend WithEvents TrackBarJPGQuality As TrackBar
    Friend WithEvents ListViewMain As ListView
    Friend WithEvents chlv1FileName As ColumnHeader
    Friend WithEvents chlv1FilePath As ColumnHeader
    Friend WithEvents OpenFileDialogForFileList As OpenFileDialog
    Friend WithEvents ImageListForFileList As ImageList
    Friend WithEvents FolderBrowserDialogForFileList As FolderBrowserDialog
    Friend WithEvents BackgroundWorkerForAddingFiles As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripStatusLabelFileCount As ToolStripStatusLabel
    Friend WithEvents ToolStripMain As ToolStrip
    Friend WithEvents ToolStripButtonAddFiles As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripButtonAddFolders As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripButtonConvert As ToolStripButton
    Friend WithEvents ToolStripButtonMoveUp As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripButtonMoveDown As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripButtonRemove As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripButtonRemoveAll As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents BackgroundWorkerImageMagick As System.ComponentModel.BackgroundWorker
    Friend WithEvents LabelDropFiles As Label
    Friend WithEvents ToolStripTop As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButtonHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemViewHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorViewHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemVisitWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemContactSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorContactSupport As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButtonLicense As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemBuyLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorBuyLicense As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemActivateLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelOutputPDFName As System.Windows.Forms.Label

End Class
