Partial Class Form7
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar2 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ForwardToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuBarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.GoogleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YahooToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WikipediaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenLinkInNewTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenInANewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.PageInfoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewPageSourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.SavePageAsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveImageAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAllImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.BookmarkThisPageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.InspectElementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyLinkLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewTabToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewWindowsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewSessionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ForwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.InspectElementToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavePageAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PageSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintScreenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavePrintScreenAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProxyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.PageInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckConnectionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnScreenKeyBoardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.InternetOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetAllLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetIPFromHostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProxyGrabberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolbarsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigationToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBarToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewPageSourceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.FullScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormalModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChangeThemeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddBookmarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BookmarkThisPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowBookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewAllBrowsersBrowsingHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllBrowsingHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearCookiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutGalbelorsBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar2, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 751)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1276, 22)
        Me.StatusStrip1.TabIndex = 46
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar2
        '
        Me.ToolStripProgressBar2.Name = "ToolStripProgressBar2"
        Me.ToolStripProgressBar2.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(35, 17)
        Me.ToolStripStatusLabel1.Text = "Done"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton11, Me.ToolStripTextBox1, Me.ToolStripButton8, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator24, Me.ToolStripTextBox2, Me.ToolStripSplitButton1, Me.ToolStripLabel1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1276, 44)
        Me.ToolStrip1.TabIndex = 56
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowsToolStripMenuItem, Me.ToolStripSeparator7, Me.NewTabToolStripMenuItem, Me.CloseTabToolStripMenuItem, Me.ToolStripSeparator8, Me.ForwardToolStripMenuItem1, Me.BackToolStripMenuItem, Me.ToolStripSeparator17, Me.ReloadToolStripMenuItem, Me.StopToolStripMenuItem1, Me.ToolStripSeparator9, Me.MenuBarToolStripMenuItem1, Me.AToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(146, 226)
        '
        'NewWindowsToolStripMenuItem
        '
        Me.NewWindowsToolStripMenuItem.Image = CType(resources.GetObject("NewWindowsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewWindowsToolStripMenuItem.Name = "NewWindowsToolStripMenuItem"
        Me.NewWindowsToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.NewWindowsToolStripMenuItem.Text = "Ne&w Win&dow"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(142, 6)
        '
        'NewTabToolStripMenuItem
        '
        Me.NewTabToolStripMenuItem.Image = My.Resources.Resources.Plus_Sign_clip_art_medium_redsf
        Me.NewTabToolStripMenuItem.Name = "NewTabToolStripMenuItem"
        Me.NewTabToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.NewTabToolStripMenuItem.Text = "New Tab"
        '
        'CloseTabToolStripMenuItem
        '
        Me.CloseTabToolStripMenuItem.Image = CType(resources.GetObject("CloseTabToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseTabToolStripMenuItem.Name = "CloseTabToolStripMenuItem"
        Me.CloseTabToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.CloseTabToolStripMenuItem.Text = "Close Tab"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(142, 6)
        '
        'ForwardToolStripMenuItem1
        '
        Me.ForwardToolStripMenuItem1.Name = "ForwardToolStripMenuItem1"
        Me.ForwardToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.ForwardToolStripMenuItem1.Text = "Forw&ard"
        '
        'BackToolStripMenuItem
        '
        Me.BackToolStripMenuItem.Name = "BackToolStripMenuItem"
        Me.BackToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.BackToolStripMenuItem.Text = "Bac&k"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(142, 6)
        '
        'ReloadToolStripMenuItem
        '
        Me.ReloadToolStripMenuItem.Name = "ReloadToolStripMenuItem"
        Me.ReloadToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ReloadToolStripMenuItem.Text = "Rel&oad"
        '
        'StopToolStripMenuItem1
        '
        Me.StopToolStripMenuItem1.Name = "StopToolStripMenuItem1"
        Me.StopToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.StopToolStripMenuItem1.Text = "Stop"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(142, 6)
        '
        'MenuBarToolStripMenuItem1
        '
        Me.MenuBarToolStripMenuItem1.Checked = True
        Me.MenuBarToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuBarToolStripMenuItem1.Name = "MenuBarToolStripMenuItem1"
        Me.MenuBarToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.MenuBarToolStripMenuItem1.Text = "Menu Bar"
        '
        'AToolStripMenuItem
        '
        Me.AToolStripMenuItem.Name = "AToolStripMenuItem"
        Me.AToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.AToolStripMenuItem.Text = "a"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(44, 41)
        Me.ToolStripButton1.Text = "Back"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(37, 41)
        Me.ToolStripButton2.Text = "Forward"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(72, 41)
        Me.ToolStripButton5.Text = "Add Tab"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(79, 41)
        Me.ToolStripButton6.Text = "Close Tab"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(40, 41)
        Me.ToolStripButton7.Text = "Home"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(23, 41)
        Me.ToolStripButton11.Text = "Properties"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ToolStripTextBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.ToolStripTextBox1.BackColor = System.Drawing.Color.White
        Me.ToolStripTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBox1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(550, 44)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(44, 41)
        Me.ToolStripButton8.Text = "GO"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 41)
        Me.ToolStripButton3.Text = "Stop"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(37, 41)
        Me.ToolStripButton4.Text = "Refresh"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 44)
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(185, 44)
        Me.ToolStripTextBox2.Tag = "Search here"
        Me.ToolStripTextBox2.ToolTipText = "Search here"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoogleToolStripMenuItem, Me.YahooToolStripMenuItem, Me.BingToolStripMenuItem, Me.WikipediaToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(105, 41)
        Me.ToolStripSplitButton1.Text = "Search From"
        '
        'GoogleToolStripMenuItem
        '
        Me.GoogleToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.GoogleToolStripMenuItem.Image = CType(resources.GetObject("GoogleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GoogleToolStripMenuItem.Name = "GoogleToolStripMenuItem"
        Me.GoogleToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.GoogleToolStripMenuItem.Text = "Google"
        '
        'YahooToolStripMenuItem
        '
        Me.YahooToolStripMenuItem.Image = CType(resources.GetObject("YahooToolStripMenuItem.Image"), System.Drawing.Image)
        Me.YahooToolStripMenuItem.Name = "YahooToolStripMenuItem"
        Me.YahooToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.YahooToolStripMenuItem.Text = "Yahoo"
        '
        'BingToolStripMenuItem
        '
        Me.BingToolStripMenuItem.Image = CType(resources.GetObject("BingToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BingToolStripMenuItem.Name = "BingToolStripMenuItem"
        Me.BingToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.BingToolStripMenuItem.Text = "Bing"
        '
        'WikipediaToolStripMenuItem
        '
        Me.WikipediaToolStripMenuItem.Image = CType(resources.GetObject("WikipediaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WikipediaToolStripMenuItem.Name = "WikipediaToolStripMenuItem"
        Me.WikipediaToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.WikipediaToolStripMenuItem.Text = "Wikipedia"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(0, 41)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.BackColor = System.Drawing.Color.LightGray
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenLinkInNewTabToolStripMenuItem, Me.OpenInANewWindowToolStripMenuItem, Me.ToolStripSeparator20, Me.PageInfoToolStripMenuItem1, Me.ToolStripSeparator21, Me.ViewPageSourceToolStripMenuItem, Me.ToolStripSeparator23, Me.SavePageAsToolStripMenuItem1, Me.ToolStripSeparator22, Me.SaveImageAsToolStripMenuItem, Me.SaveAllImagesToolStripMenuItem, Me.ToolStripSeparator30, Me.BookmarkThisPageToolStripMenuItem1, Me.ToolStripSeparator33, Me.InspectElementToolStripMenuItem, Me.ToolStripSeparator35, Me.CopyLinkLocationToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(263, 288)
        '
        'OpenLinkInNewTabToolStripMenuItem
        '
        Me.OpenLinkInNewTabToolStripMenuItem.Name = "OpenLinkInNewTabToolStripMenuItem"
        Me.OpenLinkInNewTabToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.OpenLinkInNewTabToolStripMenuItem.Text = "Op&en Link In N&ew Tab..."
        '
        'OpenInANewWindowToolStripMenuItem
        '
        Me.OpenInANewWindowToolStripMenuItem.Name = "OpenInANewWindowToolStripMenuItem"
        Me.OpenInANewWindowToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.OpenInANewWindowToolStripMenuItem.Text = "Open In A New Win&dow"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(259, 6)
        '
        'PageInfoToolStripMenuItem1
        '
        Me.PageInfoToolStripMenuItem1.Image = My.Resources.Resources.info_icon
        Me.PageInfoToolStripMenuItem1.Name = "PageInfoToolStripMenuItem1"
        Me.PageInfoToolStripMenuItem1.Size = New System.Drawing.Size(262, 22)
        Me.PageInfoToolStripMenuItem1.Text = "P&age Info"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(259, 6)
        '
        'ViewPageSourceToolStripMenuItem
        '
        Me.ViewPageSourceToolStripMenuItem.Image = My.Resources.Resources.view_
        Me.ViewPageSourceToolStripMenuItem.Name = "ViewPageSourceToolStripMenuItem"
        Me.ViewPageSourceToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.ViewPageSourceToolStripMenuItem.Text = "View Page Source"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(259, 6)
        '
        'SavePageAsToolStripMenuItem1
        '
        Me.SavePageAsToolStripMenuItem1.Image = My.Resources.Resources.asd
        Me.SavePageAsToolStripMenuItem1.Name = "SavePageAsToolStripMenuItem1"
        Me.SavePageAsToolStripMenuItem1.Size = New System.Drawing.Size(262, 22)
        Me.SavePageAsToolStripMenuItem1.Text = "Sav&e Page A&s..."
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(259, 6)
        '
        'SaveImageAsToolStripMenuItem
        '
        Me.SaveImageAsToolStripMenuItem.Name = "SaveImageAsToolStripMenuItem"
        Me.SaveImageAsToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.SaveImageAsToolStripMenuItem.Text = "Save ima&ge as.."
        '
        'SaveAllImagesToolStripMenuItem
        '
        Me.SaveAllImagesToolStripMenuItem.Name = "SaveAllImagesToolStripMenuItem"
        Me.SaveAllImagesToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.SaveAllImagesToolStripMenuItem.Text = "Save all i&mages from this webpage.."
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(259, 6)
        '
        'BookmarkThisPageToolStripMenuItem1
        '
        Me.BookmarkThisPageToolStripMenuItem1.Name = "BookmarkThisPageToolStripMenuItem1"
        Me.BookmarkThisPageToolStripMenuItem1.Size = New System.Drawing.Size(262, 22)
        Me.BookmarkThisPageToolStripMenuItem1.Text = "Bookma&rk This Page.."
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(259, 6)
        '
        'InspectElementToolStripMenuItem
        '
        Me.InspectElementToolStripMenuItem.Name = "InspectElementToolStripMenuItem"
        Me.InspectElementToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.InspectElementToolStripMenuItem.Text = "Inspect Element"
        '
        'CopyLinkLocationToolStripMenuItem
        '
        Me.CopyLinkLocationToolStripMenuItem.Name = "CopyLinkLocationToolStripMenuItem"
        Me.CopyLinkLocationToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.CopyLinkLocationToolStripMenuItem.Text = "Copy Link Lo&action"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Plus_Sign_clip_art_medium_redsf.png")
        Me.ImageList1.Images.SetKeyName(1, "refresh.jpg")
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.TabControlPanel2
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "TabItem1"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 30)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(1276, 655)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.DarkGray
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Bottom Or DevComponents.DotNetBar.eBorderSide.Left) _
            Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 2
        Me.TabControlPanel2.TabItem = Me.TabItem1
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(403, 1)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(13, 20)
        Me.TextBox1.TabIndex = 63
        Me.TextBox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(422, 0)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(26, 20)
        Me.TextBox2.TabIndex = 67
        Me.TextBox2.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1276, 38)
        Me.Panel1.TabIndex = 3
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Metro
        Me.StyleManager1.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer)))
        '
        'ButtonItem2
        '
        Me.ButtonItem2.GlobalItem = False
        Me.ButtonItem2.Name = "ButtonItem2"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(494, 1)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(77, 17)
        Me.ListBox1.TabIndex = 68
        Me.ListBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(586, 1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 23)
        Me.Button1.TabIndex = 69
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(631, 0)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(52, 20)
        Me.TextBox3.TabIndex = 70
        Me.TextBox3.Visible = False
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(689, 4)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(10, 20)
        Me.TextBox4.TabIndex = 71
        Me.TextBox4.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(454, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(34, 20)
        Me.PictureBox1.TabIndex = 64
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.BackColor = System.Drawing.Color.AntiqueWhite
        Me.TabControl1.CanReorderTabs = True
        Me.TabControl1.CloseButtonOnTabsVisible = True
        Me.TabControl1.CloseButtonPosition = DevComponents.DotNetBar.eTabCloseButtonPosition.Right
        Me.TabControl1.CloseButtonVisible = True
        Me.TabControl1.ColorScheme.TabBackground = System.Drawing.SystemColors.ButtonFace
        Me.TabControl1.ColorScheme.TabBackground2 = System.Drawing.Color.Silver
        Me.TabControl1.ColorScheme.TabBorder = System.Drawing.Color.DimGray
        Me.TabControl1.ColorScheme.TabItemBackground = System.Drawing.Color.DarkGray
        Me.TabControl1.ColorScheme.TabItemBackground2 = System.Drawing.Color.Transparent
        Me.TabControl1.ColorScheme.TabItemBorder = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControl1.ColorScheme.TabItemSelectedBackground = System.Drawing.Color.White
        Me.TabControl1.ColorScheme.TabItemSelectedBackground2 = System.Drawing.Color.LightGray
        Me.TabControl1.ColorScheme.TabPanelBorder = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControl1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TabControl1.Controls.Add(Me.TabControlPanel1)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.FixedTabSize = New System.Drawing.Size(200, 25)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.TabControl1.Location = New System.Drawing.Point(0, 63)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.SelectedTabIndex = -1
        Me.TabControl1.Size = New System.Drawing.Size(1276, 685)
        Me.TabControl1.Style = DevComponents.DotNetBar.eTabStripStyle.VS2005Document
        Me.TabControl1.TabCloseButtonHot = My.Resources.Resources.close_box_red1232
        Me.TabControl1.TabCloseButtonNormal = My.Resources.Resources._1312321331
        Me.TabControl1.TabIndex = 59
        Me.TabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControl1.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.CanvasColor = System.Drawing.Color.DarkGray
        Me.TabControlPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.TabControlPanel1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 30)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(1276, 655)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.DarkGray
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Bottom Or DevComponents.DotNetBar.eBorderSide.Left) _
            Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MenuStrip1.BackgroundImage = My.Resources.Resources.LightBlueBackgroundBMP1
        Me.MenuStrip1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ViewToolStripMenuItem, Me.BookmarksToolStripMenuItem, Me.HistoryToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1276, 24)
        Me.MenuStrip1.TabIndex = 45
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewTabToolStripMenuItem1, Me.NewWindowsToolStripMenuItem1, Me.NewSessionToolStripMenuItem, Me.ToolStripSeparator10, Me.ForwardToolStripMenuItem, Me.BackwardToolStripMenuItem, Me.ToolStripSeparator4, Me.StopToolStripMenuItem, Me.RefreshToolStripMenuItem, Me.ToolStripSeparator28, Me.SaveImagesToolStripMenuItem, Me.ToolStripSeparator2, Me.InspectElementToolStripMenuItem1, Me.ToolStripSeparator32, Me.OpenFileToolStripMenuItem, Me.SavePageAsToolStripMenuItem, Me.ToolStripSeparator1, Me.PageSetupToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.ToolStripSeparator27, Me.ShowPropertiesToolStripMenuItem, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "F&ile"
        '
        'NewTabToolStripMenuItem1
        '
        Me.NewTabToolStripMenuItem1.Image = My.Resources.Resources.Plus_Sign_clip_art_medium_redsf
        Me.NewTabToolStripMenuItem1.Name = "NewTabToolStripMenuItem1"
        Me.NewTabToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewTabToolStripMenuItem1.Size = New System.Drawing.Size(239, 22)
        Me.NewTabToolStripMenuItem1.Text = "New Tab                         "
        '
        'NewWindowsToolStripMenuItem1
        '
        Me.NewWindowsToolStripMenuItem1.Image = My.Resources.Resources.index
        Me.NewWindowsToolStripMenuItem1.Name = "NewWindowsToolStripMenuItem1"
        Me.NewWindowsToolStripMenuItem1.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewWindowsToolStripMenuItem1.Size = New System.Drawing.Size(239, 22)
        Me.NewWindowsToolStripMenuItem1.Text = "New Window"
        '
        'NewSessionToolStripMenuItem
        '
        Me.NewSessionToolStripMenuItem.Image = My.Resources.Resources.stter_48
        Me.NewSessionToolStripMenuItem.Name = "NewSessionToolStripMenuItem"
        Me.NewSessionToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.NewSessionToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.NewSessionToolStripMenuItem.Text = "New Session"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(236, 6)
        '
        'ForwardToolStripMenuItem
        '
        Me.ForwardToolStripMenuItem.Name = "ForwardToolStripMenuItem"
        Me.ForwardToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ForwardToolStripMenuItem.Text = "&Forward"
        '
        'BackwardToolStripMenuItem
        '
        Me.BackwardToolStripMenuItem.Name = "BackwardToolStripMenuItem"
        Me.BackwardToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.BackwardToolStripMenuItem.Text = "B&a&ck"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(236, 6)
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.StopToolStripMenuItem.Text = "S&top"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.RefreshToolStripMenuItem.Text = "Refre&sh"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(236, 6)
        '
        'SaveImagesToolStripMenuItem
        '
        Me.SaveImagesToolStripMenuItem.Name = "SaveImagesToolStripMenuItem"
        Me.SaveImagesToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SaveImagesToolStripMenuItem.Text = "Sa&ve Images.."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(236, 6)
        '
        'InspectElementToolStripMenuItem1
        '
        Me.InspectElementToolStripMenuItem1.Name = "InspectElementToolStripMenuItem1"
        Me.InspectElementToolStripMenuItem1.Size = New System.Drawing.Size(239, 22)
        Me.InspectElementToolStripMenuItem1.Text = "Inspect Ele&ment"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(236, 6)
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.OpenFileToolStripMenuItem.Text = "Open Fil&e"
        '
        'SavePageAsToolStripMenuItem
        '
        Me.SavePageAsToolStripMenuItem.Image = My.Resources.Resources.asd
        Me.SavePageAsToolStripMenuItem.Name = "SavePageAsToolStripMenuItem"
        Me.SavePageAsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SavePageAsToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SavePageAsToolStripMenuItem.Text = "Sa&ve Page A&s.."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(236, 6)
        '
        'PageSetupToolStripMenuItem
        '
        Me.PageSetupToolStripMenuItem.Image = My.Resources.Resources.index1
        Me.PageSetupToolStripMenuItem.Name = "PageSetupToolStripMenuItem"
        Me.PageSetupToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PageSetupToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.PageSetupToolStripMenuItem.Text = "Prin&t"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pr&eview"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(236, 6)
        '
        'ShowPropertiesToolStripMenuItem
        '
        Me.ShowPropertiesToolStripMenuItem.Image = My.Resources.Resources.info_icon
        Me.ShowPropertiesToolStripMenuItem.Name = "ShowPropertiesToolStripMenuItem"
        Me.ShowPropertiesToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ShowPropertiesToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ShowPropertiesToolStripMenuItem.Text = "Page In&fo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(236, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.windows1
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ExitToolStripMenuItem.Text = "Ex&it"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator14, Me.SelectAllToolStripMenuItem, Me.ToolStripSeparator12, Me.FindToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "E&dit"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = My.Resources.Resources.clipboard_cut
        Me.CutToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.PasteToolStripMenuItem.Text = "Pa&ste"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(119, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.SelectAllToolStripMenuItem.Text = "Se&lect All"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(119, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.ToolStripSeparator6, Me.ProxyToolStripMenuItem, Me.ToolStripSeparator25, Me.PageInfoToolStripMenuItem, Me.ToolStripSeparator15, Me.CheckConnectionToolStripMenuItem1, Me.ToolStripSeparator26, Me.OpenPDFToolStripMenuItem, Me.ToolStripSeparator29, Me.OnScreenKeyBoardToolStripMenuItem, Me.ToolStripSeparator13, Me.InternetOptionsToolStripMenuItem, Me.ToolStripSeparator5, Me.GetAllLinksToolStripMenuItem, Me.GetIPFromHostToolStripMenuItem, Me.ProxyGrabberToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem1, Me.PrintPreviewToolStripMenuItem1, Me.PrintScreenToolStripMenuItem, Me.PageSetupToolStripMenuItem1})
        Me.PrintToolStripMenuItem.Image = My.Resources.Resources.index1
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.PrintToolStripMenuItem.Text = "Pr&int"
        '
        'PrintToolStripMenuItem1
        '
        Me.PrintToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Menu
        Me.PrintToolStripMenuItem1.Name = "PrintToolStripMenuItem1"
        Me.PrintToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.PrintToolStripMenuItem1.Text = "Pri&nt"
        '
        'PrintPreviewToolStripMenuItem1
        '
        Me.PrintPreviewToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Menu
        Me.PrintPreviewToolStripMenuItem1.Name = "PrintPreviewToolStripMenuItem1"
        Me.PrintPreviewToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.PrintPreviewToolStripMenuItem1.Text = "Print Prev&iew"
        '
        'PrintScreenToolStripMenuItem
        '
        Me.PrintScreenToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.PrintScreenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintScreenToolStripMenuItem1, Me.SavePrintScreenAsToolStripMenuItem})
        Me.PrintScreenToolStripMenuItem.Name = "PrintScreenToolStripMenuItem"
        Me.PrintScreenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PrintScreenToolStripMenuItem.Text = "Print Sc&reen....."
        '
        'PrintScreenToolStripMenuItem1
        '
        Me.PrintScreenToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Menu
        Me.PrintScreenToolStripMenuItem1.Name = "PrintScreenToolStripMenuItem1"
        Me.PrintScreenToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.PrintScreenToolStripMenuItem1.Text = "Print Screen"
        '
        'SavePrintScreenAsToolStripMenuItem
        '
        Me.SavePrintScreenAsToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.SavePrintScreenAsToolStripMenuItem.Name = "SavePrintScreenAsToolStripMenuItem"
        Me.SavePrintScreenAsToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SavePrintScreenAsToolStripMenuItem.Text = "Save Print Scre&en As.."
        '
        'PageSetupToolStripMenuItem1
        '
        Me.PageSetupToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Menu
        Me.PageSetupToolStripMenuItem1.Name = "PageSetupToolStripMenuItem1"
        Me.PageSetupToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.PageSetupToolStripMenuItem1.Text = "Page Set&up"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(205, 6)
        '
        'ProxyToolStripMenuItem
        '
        Me.ProxyToolStripMenuItem.Name = "ProxyToolStripMenuItem"
        Me.ProxyToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ProxyToolStripMenuItem.Text = "Proxy"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(205, 6)
        '
        'PageInfoToolStripMenuItem
        '
        Me.PageInfoToolStripMenuItem.Image = My.Resources.Resources.info_icon
        Me.PageInfoToolStripMenuItem.Name = "PageInfoToolStripMenuItem"
        Me.PageInfoToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.PageInfoToolStripMenuItem.Text = "Page Info"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(205, 6)
        '
        'CheckConnectionToolStripMenuItem1
        '
        Me.CheckConnectionToolStripMenuItem1.Name = "CheckConnectionToolStripMenuItem1"
        Me.CheckConnectionToolStripMenuItem1.Size = New System.Drawing.Size(208, 22)
        Me.CheckConnectionToolStripMenuItem1.Text = "C&heck Connection"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(205, 6)
        '
        'OpenPDFToolStripMenuItem
        '
        Me.OpenPDFToolStripMenuItem.Name = "OpenPDFToolStripMenuItem"
        Me.OpenPDFToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.OpenPDFToolStripMenuItem.Text = "Op&en PDF..."
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(205, 6)
        '
        'OnScreenKeyBoardToolStripMenuItem
        '
        Me.OnScreenKeyBoardToolStripMenuItem.Name = "OnScreenKeyBoardToolStripMenuItem"
        Me.OnScreenKeyBoardToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.OnScreenKeyBoardToolStripMenuItem.Text = "On Screen Keyboard"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(205, 6)
        '
        'InternetOptionsToolStripMenuItem
        '
        Me.InternetOptionsToolStripMenuItem.Name = "InternetOptionsToolStripMenuItem"
        Me.InternetOptionsToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.InternetOptionsToolStripMenuItem.Text = "Internet &Options"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(205, 6)
        '
        'GetAllLinksToolStripMenuItem
        '
        Me.GetAllLinksToolStripMenuItem.Name = "GetAllLinksToolStripMenuItem"
        Me.GetAllLinksToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.GetAllLinksToolStripMenuItem.Text = "Get All Links.."
        '
        'GetIPFromHostToolStripMenuItem
        '
        Me.GetIPFromHostToolStripMenuItem.Name = "GetIPFromHostToolStripMenuItem"
        Me.GetIPFromHostToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.GetIPFromHostToolStripMenuItem.Text = "Get IP Fro&m Host Name..."
        '
        'ProxyGrabberToolStripMenuItem
        '
        Me.ProxyGrabberToolStripMenuItem.Name = "ProxyGrabberToolStripMenuItem"
        Me.ProxyGrabberToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ProxyGrabberToolStripMenuItem.Text = "Proxy Grabber"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolbarsToolStripMenuItem, Me.ToolStripSeparator11, Me.ToolStripMenuItem3, Me.ToolStripSeparator16, Me.ViewPageSourceToolStripMenuItem1, Me.ToolStripSeparator19, Me.FullScreenToolStripMenuItem, Me.NormalModeToolStripMenuItem, Me.ToolStripSeparator31, Me.ChangeThemeToolStripMenuItem1})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "Vie&w"
        '
        'ToolbarsToolStripMenuItem
        '
        Me.ToolbarsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarToolStripMenuItem1, Me.NavigationToolbarToolStripMenuItem, Me.MenuBarToolStripMenuItem2})
        Me.ToolbarsToolStripMenuItem.Name = "ToolbarsToolStripMenuItem"
        Me.ToolbarsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ToolbarsToolStripMenuItem.Text = "Tool&bars"
        '
        'StatusBarToolStripMenuItem1
        '
        Me.StatusBarToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Menu
        Me.StatusBarToolStripMenuItem1.Checked = True
        Me.StatusBarToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem1.Name = "StatusBarToolStripMenuItem1"
        Me.StatusBarToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.StatusBarToolStripMenuItem1.Text = "&Status Bar"
        '
        'NavigationToolbarToolStripMenuItem
        '
        Me.NavigationToolbarToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.NavigationToolbarToolStripMenuItem.Checked = True
        Me.NavigationToolbarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NavigationToolbarToolStripMenuItem.Name = "NavigationToolbarToolStripMenuItem"
        Me.NavigationToolbarToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NavigationToolbarToolStripMenuItem.Text = "N&avigation Toolbar"
        '
        'MenuBarToolStripMenuItem2
        '
        Me.MenuBarToolStripMenuItem2.BackColor = System.Drawing.SystemColors.Menu
        Me.MenuBarToolStripMenuItem2.Checked = True
        Me.MenuBarToolStripMenuItem2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuBarToolStripMenuItem2.Name = "MenuBarToolStripMenuItem2"
        Me.MenuBarToolStripMenuItem2.Size = New System.Drawing.Size(176, 22)
        Me.MenuBarToolStripMenuItem2.Text = "Menu Bar"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(164, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomInToolStripMenuItem, Me.ZoomOutToolStripMenuItem})
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.SEARCH
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripMenuItem3.Text = "Zoom"
        '
        'ZoomInToolStripMenuItem
        '
        Me.ZoomInToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.ZoomInToolStripMenuItem.Name = "ZoomInToolStripMenuItem"
        Me.ZoomInToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ZoomInToolStripMenuItem.Text = "Zoom Inn    Ctrl + + "
        '
        'ZoomOutToolStripMenuItem
        '
        Me.ZoomOutToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.ZoomOutToolStripMenuItem.Name = "ZoomOutToolStripMenuItem"
        Me.ZoomOutToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ZoomOutToolStripMenuItem.Text = "Zoom Out   Ctrl + -"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(164, 6)
        '
        'ViewPageSourceToolStripMenuItem1
        '
        Me.ViewPageSourceToolStripMenuItem1.Image = My.Resources.Resources.view_
        Me.ViewPageSourceToolStripMenuItem1.Name = "ViewPageSourceToolStripMenuItem1"
        Me.ViewPageSourceToolStripMenuItem1.Size = New System.Drawing.Size(167, 22)
        Me.ViewPageSourceToolStripMenuItem1.Text = "Vie&w Page Source"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(164, 6)
        '
        'FullScreenToolStripMenuItem
        '
        Me.FullScreenToolStripMenuItem.Name = "FullScreenToolStripMenuItem"
        Me.FullScreenToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.FullScreenToolStripMenuItem.Text = "Full Screen"
        '
        'NormalModeToolStripMenuItem
        '
        Me.NormalModeToolStripMenuItem.Name = "NormalModeToolStripMenuItem"
        Me.NormalModeToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.NormalModeToolStripMenuItem.Text = "No&rmal Mode..."
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(164, 6)
        '
        'ChangeThemeToolStripMenuItem1
        '
        Me.ChangeThemeToolStripMenuItem1.Name = "ChangeThemeToolStripMenuItem1"
        Me.ChangeThemeToolStripMenuItem1.Size = New System.Drawing.Size(167, 22)
        Me.ChangeThemeToolStripMenuItem1.Text = "Change Theme"
        '
        'BookmarksToolStripMenuItem
        '
        Me.BookmarksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddBookmarkToolStripMenuItem, Me.BookmarkThisPageToolStripMenuItem, Me.ShowBookmarksToolStripMenuItem})
        Me.BookmarksToolStripMenuItem.Name = "BookmarksToolStripMenuItem"
        Me.BookmarksToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.BookmarksToolStripMenuItem.Text = "Book&marks"
        '
        'AddBookmarkToolStripMenuItem
        '
        Me.AddBookmarkToolStripMenuItem.Name = "AddBookmarkToolStripMenuItem"
        Me.AddBookmarkToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AddBookmarkToolStripMenuItem.Text = "Add Bookmark"
        '
        'BookmarkThisPageToolStripMenuItem
        '
        Me.BookmarkThisPageToolStripMenuItem.Name = "BookmarkThisPageToolStripMenuItem"
        Me.BookmarkThisPageToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.BookmarkThisPageToolStripMenuItem.Text = "Bookmark This Page"
        '
        'ShowBookmarksToolStripMenuItem
        '
        Me.ShowBookmarksToolStripMenuItem.Image = My.Resources.Resources.book_icon
        Me.ShowBookmarksToolStripMenuItem.Name = "ShowBookmarksToolStripMenuItem"
        Me.ShowBookmarksToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ShowBookmarksToolStripMenuItem.Text = "Show Bookmarks"
        '
        'HistoryToolStripMenuItem
        '
        Me.HistoryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowAllHistoryToolStripMenuItem, Me.ViewAllBrowsersBrowsingHistoryToolStripMenuItem, Me.ToolStripSeparator18, Me.ClearAllBrowsingHistoryToolStripMenuItem, Me.ClearCookiesToolStripMenuItem})
        Me.HistoryToolStripMenuItem.Name = "HistoryToolStripMenuItem"
        Me.HistoryToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.HistoryToolStripMenuItem.Text = "History"
        '
        'ShowAllHistoryToolStripMenuItem
        '
        Me.ShowAllHistoryToolStripMenuItem.Image = My.Resources.Resources.logo_favorites
        Me.ShowAllHistoryToolStripMenuItem.Name = "ShowAllHistoryToolStripMenuItem"
        Me.ShowAllHistoryToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.ShowAllHistoryToolStripMenuItem.Text = "Show All History"
        '
        'ViewAllBrowsersBrowsingHistoryToolStripMenuItem
        '
        Me.ViewAllBrowsersBrowsingHistoryToolStripMenuItem.Name = "ViewAllBrowsersBrowsingHistoryToolStripMenuItem"
        Me.ViewAllBrowsersBrowsingHistoryToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.ViewAllBrowsersBrowsingHistoryToolStripMenuItem.Text = "View All Browser's Browswing History"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(268, 6)
        '
        'ClearAllBrowsingHistoryToolStripMenuItem
        '
        Me.ClearAllBrowsingHistoryToolStripMenuItem.Name = "ClearAllBrowsingHistoryToolStripMenuItem"
        Me.ClearAllBrowsingHistoryToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.ClearAllBrowsingHistoryToolStripMenuItem.Text = "Clear All Browsing History"
        '
        'ClearCookiesToolStripMenuItem
        '
        Me.ClearCookiesToolStripMenuItem.Name = "ClearCookiesToolStripMenuItem"
        Me.ClearCookiesToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
        Me.ClearCookiesToolStripMenuItem.Text = "Clear Co&okies"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutGalbelorsBrowserToolStripMenuItem, Me.FeedbackToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "He&lp"
        '
        'AboutGalbelorsBrowserToolStripMenuItem
        '
        Me.AboutGalbelorsBrowserToolStripMenuItem.Name = "AboutGalbelorsBrowserToolStripMenuItem"
        Me.AboutGalbelorsBrowserToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.AboutGalbelorsBrowserToolStripMenuItem.Text = "About Epsil&on"
        '
        'FeedbackToolStripMenuItem
        '
        Me.FeedbackToolStripMenuItem.Name = "FeedbackToolStripMenuItem"
        Me.FeedbackToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.FeedbackToolStripMenuItem.Text = "Submit Feedback"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check For Up&dates"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(705, 0)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(12, 20)
        Me.TextBox5.TabIndex = 72
        Me.TextBox5.Visible = False
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(259, 6)
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(1276, 773)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Epsilon"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
