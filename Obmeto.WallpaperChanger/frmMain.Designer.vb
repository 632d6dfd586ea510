<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumDay = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.NumHour = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.NumMinutes = New System.Windows.Forms.NumericUpDown
        Me.BtnOK = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.CboOrder = New System.Windows.Forms.ComboBox
        Me.CboStyle = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.NF1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CtxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.CtxStart = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxStop = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CtxSlideShow = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.NumPicChange = New System.Windows.Forms.NumericUpDown
        Me.ChkPicName = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnSet = New System.Windows.Forms.Button
        Me.LblPreview = New System.Windows.Forms.Label
        Me.LstPics = New System.Windows.Forms.ListBox
        Me.CtxPreview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxSet = New System.Windows.Forms.ToolStripMenuItem
        Me.PicPre = New System.Windows.Forms.PictureBox
        Me.BtnDir = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.BtnStart = New System.Windows.Forms.ToolStripButton
        Me.BtnRefresh = New System.Windows.Forms.ToolStripButton
        Me.BtnStop = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnSlideShow = New System.Windows.Forms.ToolStripButton
        Me.BtnReload = New System.Windows.Forms.ToolStripButton
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuStart = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuStop = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuSlideShow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuReload = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuExit2 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ObmetoWallpaperChangerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.TM1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.NumDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CtxMenu.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumPicChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.CtxPreview.SuspendLayout()
        CType(Me.PicPre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Working directory:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 26)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(312, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Time interval:"
        '
        'NumDay
        '
        Me.NumDay.Location = New System.Drawing.Point(82, 80)
        Me.NumDay.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumDay.Name = "NumDay"
        Me.NumDay.Size = New System.Drawing.Size(31, 20)
        Me.NumDay.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(116, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Day(s)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(205, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Hour(s)"
        '
        'NumHour
        '
        Me.NumHour.Location = New System.Drawing.Point(159, 80)
        Me.NumHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NumHour.Name = "NumHour"
        Me.NumHour.Size = New System.Drawing.Size(40, 20)
        Me.NumHour.TabIndex = 6
        Me.NumHour.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(298, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Minute(s)"
        '
        'NumMinutes
        '
        Me.NumMinutes.Location = New System.Drawing.Point(252, 80)
        Me.NumMinutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumMinutes.Name = "NumMinutes"
        Me.NumMinutes.Size = New System.Drawing.Size(40, 20)
        Me.NumMinutes.TabIndex = 8
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(192, 363)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 10
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(273, 363)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 11
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(186, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Order by:"
        '
        'CboOrder
        '
        Me.CboOrder.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboOrder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboOrder.FormattingEnabled = True
        Me.CboOrder.Items.AddRange(New Object() {"Random", "Name (ascending)", "Name (descending)", "Date (ascending)", "Date (descending)"})
        Me.CboOrder.Location = New System.Drawing.Point(242, 53)
        Me.CboOrder.Name = "CboOrder"
        Me.CboOrder.Size = New System.Drawing.Size(111, 21)
        Me.CboOrder.TabIndex = 14
        Me.CboOrder.Text = "Random"
        '
        'CboStyle
        '
        Me.CboStyle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CboStyle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboStyle.FormattingEnabled = True
        Me.CboStyle.Items.AddRange(New Object() {"Tiled", "Centered", "Stretched"})
        Me.CboStyle.Location = New System.Drawing.Point(65, 53)
        Me.CboStyle.Name = "CboStyle"
        Me.CboStyle.Size = New System.Drawing.Size(111, 21)
        Me.CboStyle.TabIndex = 16
        Me.CboStyle.Text = "Stretched"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Style:"
        '
        'NF1
        '
        Me.NF1.ContextMenuStrip = Me.CtxMenu
        Me.NF1.Icon = CType(resources.GetObject("NF1.Icon"), System.Drawing.Icon)
        Me.NF1.Text = "Obmeto Wallpapper Changer"
        Me.NF1.Visible = True
        '
        'CtxMenu
        '
        Me.CtxMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuSettings, Me.ToolStripSeparator4, Me.CtxStart, Me.CtxRefresh, Me.CtxStop, Me.ToolStripSeparator1, Me.CtxSlideShow, Me.CtxInfo, Me.MnuAbout, Me.ToolStripMenuItem2, Me.MnuExit})
        Me.CtxMenu.Name = "CtxMenu"
        Me.CtxMenu.Size = New System.Drawing.Size(213, 198)
        '
        'MnuSettings
        '
        Me.MnuSettings.Name = "MnuSettings"
        Me.MnuSettings.Size = New System.Drawing.Size(212, 22)
        Me.MnuSettings.Text = "Settings"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(209, 6)
        '
        'CtxStart
        '
        Me.CtxStart.Image = My.Resources.Resources.element_run
        Me.CtxStart.Name = "CtxStart"
        Me.CtxStart.Size = New System.Drawing.Size(212, 22)
        Me.CtxStart.Text = "Start Wallpapper Changer"
        '
        'CtxRefresh
        '
        Me.CtxRefresh.Image = My.Resources.Resources.element_refresh
        Me.CtxRefresh.Name = "CtxRefresh"
        Me.CtxRefresh.Size = New System.Drawing.Size(212, 22)
        Me.CtxRefresh.Text = "Change desktop wallpaper"
        '
        'CtxStop
        '
        Me.CtxStop.Image = My.Resources.Resources.element_stop
        Me.CtxStop.Name = "CtxStop"
        Me.CtxStop.Size = New System.Drawing.Size(212, 22)
        Me.CtxStop.Text = "Stop Wallpaper Changer"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(209, 6)
        '
        'CtxSlideShow
        '
        Me.CtxSlideShow.Image = My.Resources.Resources.monitor_rgb
        Me.CtxSlideShow.Name = "CtxSlideShow"
        Me.CtxSlideShow.Size = New System.Drawing.Size(212, 22)
        Me.CtxSlideShow.Text = "Start a slide show"
        Me.CtxSlideShow.ToolTipText = "Starts a slide show"
        '
        'CtxInfo
        '
        Me.CtxInfo.Name = "CtxInfo"
        Me.CtxInfo.Size = New System.Drawing.Size(212, 22)
        Me.CtxInfo.Text = "Show Info"
        '
        'MnuAbout
        '
        Me.MnuAbout.Image = My.Resources.Resources.about
        Me.MnuAbout.Name = "MnuAbout"
        Me.MnuAbout.Size = New System.Drawing.Size(212, 22)
        Me.MnuAbout.Text = "About..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(209, 6)
        '
        'MnuExit
        '
        Me.MnuExit.Image = My.Resources.Resources.error_
        Me.MnuExit.Name = "MnuExit"
        Me.MnuExit.Size = New System.Drawing.Size(212, 22)
        Me.MnuExit.Text = "Exit Wallpaper Changer"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.GroupBox2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.GroupBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.BtnCancel)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.CboStyle)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label7)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TextBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.CboOrder)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.BtnDir)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label6)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.NumDay)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.BtnOK)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label3)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label5)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.NumHour)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.NumMinutes)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label4)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(366, 394)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(366, 419)
        Me.ToolStripContainer1.TabIndex = 18
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.NumPicChange)
        Me.GroupBox2.Controls.Add(Me.ChkPicName)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 300)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(341, 57)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Slide Show options"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(269, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "seconds"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(144, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Change every"
        '
        'NumPicChange
        '
        Me.NumPicChange.Location = New System.Drawing.Point(223, 27)
        Me.NumPicChange.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumPicChange.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumPicChange.Name = "NumPicChange"
        Me.NumPicChange.Size = New System.Drawing.Size(40, 20)
        Me.NumPicChange.TabIndex = 10
        Me.NumPicChange.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ChkPicName
        '
        Me.ChkPicName.AutoSize = True
        Me.ChkPicName.Checked = True
        Me.ChkPicName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPicName.Location = New System.Drawing.Point(21, 28)
        Me.ChkPicName.Name = "ChkPicName"
        Me.ChkPicName.Size = New System.Drawing.Size(117, 17)
        Me.ChkPicName.TabIndex = 0
        Me.ChkPicName.Text = "Show picture name"
        Me.ChkPicName.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnSet)
        Me.GroupBox1.Controls.Add(Me.LblPreview)
        Me.GroupBox1.Controls.Add(Me.LstPics)
        Me.GroupBox1.Controls.Add(Me.PicPre)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 106)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 188)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Preview"
        '
        'BtnSet
        '
        Me.BtnSet.Enabled = False
        Me.BtnSet.Image = My.Resources.Resources.monitor_brush
        Me.BtnSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSet.Location = New System.Drawing.Point(175, 150)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(161, 23)
        Me.BtnSet.TabIndex = 3
        Me.BtnSet.Text = "Set picture as Wallpaper"
        Me.BtnSet.UseVisualStyleBackColor = True
        '
        'LblPreview
        '
        Me.LblPreview.Location = New System.Drawing.Point(176, 71)
        Me.LblPreview.Name = "LblPreview"
        Me.LblPreview.Size = New System.Drawing.Size(158, 23)
        Me.LblPreview.TabIndex = 2
        Me.LblPreview.Text = "Click pictures list to preview"
        Me.LblPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LstPics
        '
        Me.LstPics.ContextMenuStrip = Me.CtxPreview
        Me.LstPics.FormattingEnabled = True
        Me.LstPics.Location = New System.Drawing.Point(6, 19)
        Me.LstPics.Name = "LstPics"
        Me.LstPics.Size = New System.Drawing.Size(158, 160)
        Me.LstPics.Sorted = True
        Me.LstPics.TabIndex = 1
        '
        'CtxPreview
        '
        Me.CtxPreview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxSet})
        Me.CtxPreview.Name = "CtxPreview"
        Me.CtxPreview.Size = New System.Drawing.Size(223, 26)
        '
        'CtxSet
        '
        Me.CtxSet.Image = My.Resources.Resources.monitor_brush
        Me.CtxSet.Name = "CtxSet"
        Me.CtxSet.Size = New System.Drawing.Size(222, 22)
        Me.CtxSet.Text = "Set this picture as Wallpaper"
        Me.CtxSet.ToolTipText = "Sets the selected picture as wallpaper"
        '
        'PicPre
        '
        Me.PicPre.BackColor = System.Drawing.Color.Transparent
        Me.PicPre.InitialImage = My.Resources.Resources.status_anim
        Me.PicPre.Location = New System.Drawing.Point(175, 22)
        Me.PicPre.Name = "PicPre"
        Me.PicPre.Size = New System.Drawing.Size(160, 120)
        Me.PicPre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicPre.TabIndex = 0
        Me.PicPre.TabStop = False
        '
        'BtnDir
        '
        Me.BtnDir.Image = My.Resources.Resources.folder
        Me.BtnDir.Location = New System.Drawing.Point(330, 26)
        Me.BtnDir.Name = "BtnDir"
        Me.BtnDir.Size = New System.Drawing.Size(23, 23)
        Me.BtnDir.TabIndex = 2
        Me.BtnDir.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnStart, Me.BtnRefresh, Me.BtnStop, Me.ToolStripSeparator3, Me.BtnSlideShow, Me.BtnReload})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(366, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'BtnStart
        '
        Me.BtnStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnStart.Image = My.Resources.Resources.element_run
        Me.BtnStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(23, 22)
        Me.BtnStart.Text = "Start"
        Me.BtnStart.ToolTipText = "Start"
        '
        'BtnRefresh
        '
        Me.BtnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnRefresh.Image = My.Resources.Resources.element_refresh
        Me.BtnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.BtnRefresh.Text = "Refresh wallpaper"
        Me.BtnRefresh.ToolTipText = "Change desktop wallpaper"
        '
        'BtnStop
        '
        Me.BtnStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnStop.Image = My.Resources.Resources.element_stop
        Me.BtnStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(23, 22)
        Me.BtnStop.Text = "Stop"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'BtnSlideShow
        '
        Me.BtnSlideShow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnSlideShow.Image = My.Resources.Resources.monitor_rgb
        Me.BtnSlideShow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnSlideShow.Name = "BtnSlideShow"
        Me.BtnSlideShow.Size = New System.Drawing.Size(23, 22)
        Me.BtnSlideShow.Text = "Start slide show"
        Me.BtnSlideShow.ToolTipText = "Start slide show"
        '
        'BtnReload
        '
        Me.BtnReload.Image = My.Resources.Resources.data_refresh
        Me.BtnReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnReload.Name = "BtnReload"
        Me.BtnReload.Size = New System.Drawing.Size(106, 22)
        Me.BtnReload.Text = "Reload directory"
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStart, Me.MnuRefresh, Me.MnuStop, Me.ToolStripSeparator2, Me.MnuSlideShow, Me.ToolStripSeparator5, Me.MnuReload, Me.ToolStripMenuItem1, Me.MnuExit2})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(35, 20)
        Me.MnuFile.Text = "&File"
        '
        'MnuStart
        '
        Me.MnuStart.Image = My.Resources.Resources.element_run
        Me.MnuStart.Name = "MnuStart"
        Me.MnuStart.Size = New System.Drawing.Size(212, 22)
        Me.MnuStart.Text = "Start Wallpaper Changer"
        '
        'MnuRefresh
        '
        Me.MnuRefresh.Image = My.Resources.Resources.element_refresh
        Me.MnuRefresh.Name = "MnuRefresh"
        Me.MnuRefresh.Size = New System.Drawing.Size(212, 22)
        Me.MnuRefresh.Text = "Change desktop wallpaper"
        '
        'MnuStop
        '
        Me.MnuStop.Image = My.Resources.Resources.element_stop
        Me.MnuStop.Name = "MnuStop"
        Me.MnuStop.Size = New System.Drawing.Size(212, 22)
        Me.MnuStop.Text = "Stop Wallpaper Changer"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(209, 6)
        '
        'MnuSlideShow
        '
        Me.MnuSlideShow.Image = My.Resources.Resources.monitor_rgb
        Me.MnuSlideShow.Name = "MnuSlideShow"
        Me.MnuSlideShow.Size = New System.Drawing.Size(212, 22)
        Me.MnuSlideShow.Text = "Watch a slide show"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(209, 6)
        '
        'MnuReload
        '
        Me.MnuReload.Image = My.Resources.Resources.data_refresh
        Me.MnuReload.Name = "MnuReload"
        Me.MnuReload.Size = New System.Drawing.Size(212, 22)
        Me.MnuReload.Text = "Reload directory"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(209, 6)
        '
        'MnuExit2
        '
        Me.MnuExit2.Image = My.Resources.Resources.error_
        Me.MnuExit2.Name = "MnuExit2"
        Me.MnuExit2.Size = New System.Drawing.Size(212, 22)
        Me.MnuExit2.Text = "Exit"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ObmetoWallpaperChangerToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'ObmetoWallpaperChangerToolStripMenuItem
        '
        Me.ObmetoWallpaperChangerToolStripMenuItem.Image = My.Resources.Resources.about
        Me.ObmetoWallpaperChangerToolStripMenuItem.Name = "ObmetoWallpaperChangerToolStripMenuItem"
        Me.ObmetoWallpaperChangerToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ObmetoWallpaperChangerToolStripMenuItem.Text = "Obmeto Wallpaper Changer"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(366, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "Mnu1"
        '
        'TM1
        '
        Me.TM1.Interval = 30000
        '
        'frmMain
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(366, 443)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Obmeto Wallpaper Changer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.NumDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CtxMenu.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumPicChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.CtxPreview.ResumeLayout(False)
        CType(Me.PicPre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnDir As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CboOrder As System.Windows.Forms.ComboBox
    Friend WithEvents CboStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NF1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents CtxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents CtxStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObmetoWallpaperChangerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents BtnStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents CtxInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BtnReload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuExit2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TM1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PicPre As System.Windows.Forms.PictureBox
    Friend WithEvents LblPreview As System.Windows.Forms.Label
    Friend WithEvents LstPics As System.Windows.Forms.ListBox
    Friend WithEvents CtxPreview As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuSlideShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnSlideShow As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumPicChange As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ChkPicName As System.Windows.Forms.CheckBox
    Friend WithEvents CtxSlideShow As System.Windows.Forms.ToolStripMenuItem

End Class
