<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.CheckBox_dark = New System.Windows.Forms.CheckBox()
        Me.Btn_Export = New System.Windows.Forms.Button()
        Me.Btn_Import = New System.Windows.Forms.Button()
        Me.CheckBox_QuickChange = New System.Windows.Forms.CheckBox()
        Me.CheckBox_EnableToast = New System.Windows.Forms.CheckBox()
        Me.ComboBox_AppPosition = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Btn_Backup = New System.Windows.Forms.Button()
        Me.CheckBox_startonwindows = New System.Windows.Forms.CheckBox()
        Me.CheckBox_startminimized = New System.Windows.Forms.CheckBox()
        Me.Btn_about = New System.Windows.Forms.Button()
        Me.Btn_help = New System.Windows.Forms.Button()
        Me.Btn_changelog = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Btn_shortcut = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtBox_Note = New System.Windows.Forms.TextBox()
        Me.CheckBox_enablestartupdate = New System.Windows.Forms.CheckBox()
        Me.TextBox_tab1title = New System.Windows.Forms.TextBox()
        Me.TextBox_tab2title = New System.Windows.Forms.TextBox()
        Me.TextBox_tab3title = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button_checkupdates = New System.Windows.Forms.Button()
        Me.Button_restore = New System.Windows.Forms.Button()
        Me.BtnDebugLog = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CheckBox_enabledebuglog = New System.Windows.Forms.CheckBox()
        Me.CheckBox_useurlshort = New System.Windows.Forms.CheckBox()
        Me.CheckBox_disabledocking = New System.Windows.Forms.CheckBox()
        Me.ComboBox_starttab = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_dockingmonitor = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox_dark
        '
        Me.CheckBox_dark.AutoSize = True
        Me.CheckBox_dark.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_dark.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_dark.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox_dark.Name = "CheckBox_dark"
        Me.CheckBox_dark.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.CheckBox_dark.Size = New System.Drawing.Size(436, 27)
        Me.CheckBox_dark.TabIndex = 0
        Me.CheckBox_dark.Text = "Enable Dark Mode"
        Me.CheckBox_dark.UseVisualStyleBackColor = True
        '
        'Btn_Export
        '
        Me.Btn_Export.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Export.Location = New System.Drawing.Point(11, 514)
        Me.Btn_Export.Name = "Btn_Export"
        Me.Btn_Export.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Export.TabIndex = 1
        Me.Btn_Export.Text = "Export"
        Me.Btn_Export.UseVisualStyleBackColor = True
        '
        'Btn_Import
        '
        Me.Btn_Import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Import.Location = New System.Drawing.Point(130, 514)
        Me.Btn_Import.Name = "Btn_Import"
        Me.Btn_Import.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Import.TabIndex = 2
        Me.Btn_Import.Text = "Import"
        Me.Btn_Import.UseVisualStyleBackColor = True
        '
        'CheckBox_QuickChange
        '
        Me.CheckBox_QuickChange.AutoSize = True
        Me.CheckBox_QuickChange.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_QuickChange.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_QuickChange.Location = New System.Drawing.Point(10, 37)
        Me.CheckBox_QuickChange.Name = "CheckBox_QuickChange"
        Me.CheckBox_QuickChange.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.CheckBox_QuickChange.Size = New System.Drawing.Size(436, 27)
        Me.CheckBox_QuickChange.TabIndex = 3
        Me.CheckBox_QuickChange.Text = "Enable Quick Change"
        Me.CheckBox_QuickChange.UseVisualStyleBackColor = True
        '
        'CheckBox_EnableToast
        '
        Me.CheckBox_EnableToast.AutoSize = True
        Me.CheckBox_EnableToast.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_EnableToast.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_EnableToast.Location = New System.Drawing.Point(10, 64)
        Me.CheckBox_EnableToast.Name = "CheckBox_EnableToast"
        Me.CheckBox_EnableToast.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.CheckBox_EnableToast.Size = New System.Drawing.Size(436, 27)
        Me.CheckBox_EnableToast.TabIndex = 4
        Me.CheckBox_EnableToast.Text = "Enable Notifications"
        Me.CheckBox_EnableToast.UseVisualStyleBackColor = True
        '
        'ComboBox_AppPosition
        '
        Me.ComboBox_AppPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_AppPosition.FormattingEnabled = True
        Me.ComboBox_AppPosition.Items.AddRange(New Object() {"TopLeft", "TopRight", "RightBottom", "LeftBottom"})
        Me.ComboBox_AppPosition.Location = New System.Drawing.Point(182, 253)
        Me.ComboBox_AppPosition.Name = "ComboBox_AppPosition"
        Me.ComboBox_AppPosition.Size = New System.Drawing.Size(262, 21)
        Me.ComboBox_AppPosition.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 256)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Docking Position:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 498)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Data"
        '
        'Btn_Backup
        '
        Me.Btn_Backup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Backup.Location = New System.Drawing.Point(249, 514)
        Me.Btn_Backup.Name = "Btn_Backup"
        Me.Btn_Backup.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Backup.TabIndex = 8
        Me.Btn_Backup.Text = "Backup"
        Me.Btn_Backup.UseVisualStyleBackColor = True
        '
        'CheckBox_startonwindows
        '
        Me.CheckBox_startonwindows.AutoSize = True
        Me.CheckBox_startonwindows.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_startonwindows.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_startonwindows.Location = New System.Drawing.Point(10, 91)
        Me.CheckBox_startonwindows.Name = "CheckBox_startonwindows"
        Me.CheckBox_startonwindows.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.CheckBox_startonwindows.Size = New System.Drawing.Size(436, 27)
        Me.CheckBox_startonwindows.TabIndex = 9
        Me.CheckBox_startonwindows.Text = "Startup With Windows"
        Me.CheckBox_startonwindows.UseVisualStyleBackColor = True
        '
        'CheckBox_startminimized
        '
        Me.CheckBox_startminimized.AutoSize = True
        Me.CheckBox_startminimized.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_startminimized.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_startminimized.Location = New System.Drawing.Point(10, 118)
        Me.CheckBox_startminimized.Name = "CheckBox_startminimized"
        Me.CheckBox_startminimized.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.CheckBox_startminimized.Size = New System.Drawing.Size(436, 27)
        Me.CheckBox_startminimized.TabIndex = 10
        Me.CheckBox_startminimized.Text = "Startup Minimized"
        Me.CheckBox_startminimized.UseVisualStyleBackColor = True
        '
        'Btn_about
        '
        Me.Btn_about.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_about.Location = New System.Drawing.Point(250, 561)
        Me.Btn_about.Name = "Btn_about"
        Me.Btn_about.Size = New System.Drawing.Size(75, 23)
        Me.Btn_about.TabIndex = 11
        Me.Btn_about.Text = "About"
        Me.Btn_about.UseVisualStyleBackColor = True
        '
        'Btn_help
        '
        Me.Btn_help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_help.Location = New System.Drawing.Point(130, 561)
        Me.Btn_help.Name = "Btn_help"
        Me.Btn_help.Size = New System.Drawing.Size(75, 23)
        Me.Btn_help.TabIndex = 12
        Me.Btn_help.Text = "Help"
        Me.Btn_help.UseVisualStyleBackColor = True
        '
        'Btn_changelog
        '
        Me.Btn_changelog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_changelog.Location = New System.Drawing.Point(10, 561)
        Me.Btn_changelog.Name = "Btn_changelog"
        Me.Btn_changelog.Size = New System.Drawing.Size(75, 23)
        Me.Btn_changelog.TabIndex = 13
        Me.Btn_changelog.Text = "Changelog"
        Me.Btn_changelog.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 446)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Functions"
        '
        'Btn_shortcut
        '
        Me.Btn_shortcut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_shortcut.Location = New System.Drawing.Point(11, 465)
        Me.Btn_shortcut.Name = "Btn_shortcut"
        Me.Btn_shortcut.Size = New System.Drawing.Size(194, 23)
        Me.Btn_shortcut.TabIndex = 15
        Me.Btn_shortcut.Text = "Create Desktop Shortcut"
        Me.Btn_shortcut.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 545)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "App"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtBox_Note)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 663)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox1.Size = New System.Drawing.Size(436, 59)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Note"
        '
        'TxtBox_Note
        '
        Me.TxtBox_Note.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtBox_Note.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtBox_Note.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBox_Note.Location = New System.Drawing.Point(5, 18)
        Me.TxtBox_Note.Multiline = True
        Me.TxtBox_Note.Name = "TxtBox_Note"
        Me.TxtBox_Note.Size = New System.Drawing.Size(426, 36)
        Me.TxtBox_Note.TabIndex = 0
        Me.TxtBox_Note.Text = "- Some settings require a restart of the app" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Beta settings are not fully tested and " &
    "might contain bugs"
        '
        'CheckBox_enablestartupdate
        '
        Me.CheckBox_enablestartupdate.AutoSize = True
        Me.CheckBox_enablestartupdate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_enablestartupdate.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_enablestartupdate.Location = New System.Drawing.Point(10, 145)
        Me.CheckBox_enablestartupdate.Name = "CheckBox_enablestartupdate"
        Me.CheckBox_enablestartupdate.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.CheckBox_enablestartupdate.Size = New System.Drawing.Size(436, 27)
        Me.CheckBox_enablestartupdate.TabIndex = 18
        Me.CheckBox_enablestartupdate.Text = "Check for update on start"
        Me.CheckBox_enablestartupdate.UseVisualStyleBackColor = True
        '
        'TextBox_tab1title
        '
        Me.TextBox_tab1title.Location = New System.Drawing.Point(182, 358)
        Me.TextBox_tab1title.Name = "TextBox_tab1title"
        Me.TextBox_tab1title.Size = New System.Drawing.Size(262, 20)
        Me.TextBox_tab1title.TabIndex = 20
        '
        'TextBox_tab2title
        '
        Me.TextBox_tab2title.Location = New System.Drawing.Point(182, 384)
        Me.TextBox_tab2title.Name = "TextBox_tab2title"
        Me.TextBox_tab2title.Size = New System.Drawing.Size(262, 20)
        Me.TextBox_tab2title.TabIndex = 21
        '
        'TextBox_tab3title
        '
        Me.TextBox_tab3title.Location = New System.Drawing.Point(182, 410)
        Me.TextBox_tab3title.Name = "TextBox_tab3title"
        Me.TextBox_tab3title.Size = New System.Drawing.Size(262, 20)
        Me.TextBox_tab3title.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 361)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Tab 1 Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 387)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Tab 2 Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 417)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Tab 3 Name"
        '
        'Button_checkupdates
        '
        Me.Button_checkupdates.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_checkupdates.Location = New System.Drawing.Point(250, 465)
        Me.Button_checkupdates.Name = "Button_checkupdates"
        Me.Button_checkupdates.Size = New System.Drawing.Size(191, 23)
        Me.Button_checkupdates.TabIndex = 26
        Me.Button_checkupdates.Text = "Check for updates"
        Me.Button_checkupdates.UseVisualStyleBackColor = True
        '
        'Button_restore
        '
        Me.Button_restore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_restore.Location = New System.Drawing.Point(366, 514)
        Me.Button_restore.Name = "Button_restore"
        Me.Button_restore.Size = New System.Drawing.Size(75, 23)
        Me.Button_restore.TabIndex = 27
        Me.Button_restore.Text = "Restore"
        Me.Button_restore.UseVisualStyleBackColor = True
        '
        'BtnDebugLog
        '
        Me.BtnDebugLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDebugLog.Location = New System.Drawing.Point(366, 561)
        Me.BtnDebugLog.Name = "BtnDebugLog"
        Me.BtnDebugLog.Size = New System.Drawing.Size(75, 23)
        Me.BtnDebugLog.TabIndex = 28
        Me.BtnDebugLog.Text = "Debug Log"
        Me.BtnDebugLog.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CheckBox_enabledebuglog
        '
        Me.CheckBox_enabledebuglog.AutoSize = True
        Me.CheckBox_enabledebuglog.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_enabledebuglog.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_enabledebuglog.Location = New System.Drawing.Point(10, 172)
        Me.CheckBox_enabledebuglog.Name = "CheckBox_enabledebuglog"
        Me.CheckBox_enabledebuglog.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.CheckBox_enabledebuglog.Size = New System.Drawing.Size(436, 27)
        Me.CheckBox_enabledebuglog.TabIndex = 29
        Me.CheckBox_enabledebuglog.Text = "Enable Debug Log"
        Me.CheckBox_enabledebuglog.UseVisualStyleBackColor = True
        '
        'CheckBox_useurlshort
        '
        Me.CheckBox_useurlshort.AutoSize = True
        Me.CheckBox_useurlshort.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_useurlshort.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_useurlshort.Location = New System.Drawing.Point(10, 199)
        Me.CheckBox_useurlshort.Name = "CheckBox_useurlshort"
        Me.CheckBox_useurlshort.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.CheckBox_useurlshort.Size = New System.Drawing.Size(436, 27)
        Me.CheckBox_useurlshort.TabIndex = 30
        Me.CheckBox_useurlshort.Text = "Use URL Shortner"
        Me.CheckBox_useurlshort.UseVisualStyleBackColor = True
        '
        'CheckBox_disabledocking
        '
        Me.CheckBox_disabledocking.AutoSize = True
        Me.CheckBox_disabledocking.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_disabledocking.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_disabledocking.Location = New System.Drawing.Point(10, 226)
        Me.CheckBox_disabledocking.Name = "CheckBox_disabledocking"
        Me.CheckBox_disabledocking.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.CheckBox_disabledocking.Size = New System.Drawing.Size(436, 27)
        Me.CheckBox_disabledocking.TabIndex = 31
        Me.CheckBox_disabledocking.Text = "Disable Docking"
        Me.CheckBox_disabledocking.UseVisualStyleBackColor = True
        '
        'ComboBox_starttab
        '
        Me.ComboBox_starttab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_starttab.FormattingEnabled = True
        Me.ComboBox_starttab.Items.AddRange(New Object() {"Tab 1", "Tab 2", "Tab 3"})
        Me.ComboBox_starttab.Location = New System.Drawing.Point(182, 325)
        Me.ComboBox_starttab.Name = "ComboBox_starttab"
        Me.ComboBox_starttab.Size = New System.Drawing.Size(262, 21)
        Me.ComboBox_starttab.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 328)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Start Tab"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 623)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Docking Monitor"
        '
        'ComboBox_dockingmonitor
        '
        Me.ComboBox_dockingmonitor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_dockingmonitor.FormattingEnabled = True
        Me.ComboBox_dockingmonitor.Location = New System.Drawing.Point(182, 620)
        Me.ComboBox_dockingmonitor.Name = "ComboBox_dockingmonitor"
        Me.ComboBox_dockingmonitor.Size = New System.Drawing.Size(261, 21)
        Me.ComboBox_dockingmonitor.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 605)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Beta"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 305)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Tabs"
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 729)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox_dockingmonitor)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboBox_starttab)
        Me.Controls.Add(Me.CheckBox_disabledocking)
        Me.Controls.Add(Me.CheckBox_useurlshort)
        Me.Controls.Add(Me.CheckBox_enabledebuglog)
        Me.Controls.Add(Me.BtnDebugLog)
        Me.Controls.Add(Me.Button_restore)
        Me.Controls.Add(Me.Button_checkupdates)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_tab3title)
        Me.Controls.Add(Me.TextBox_tab2title)
        Me.Controls.Add(Me.TextBox_tab1title)
        Me.Controls.Add(Me.CheckBox_enablestartupdate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Btn_shortcut)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Btn_changelog)
        Me.Controls.Add(Me.Btn_help)
        Me.Controls.Add(Me.Btn_about)
        Me.Controls.Add(Me.CheckBox_startminimized)
        Me.Controls.Add(Me.CheckBox_startonwindows)
        Me.Controls.Add(Me.Btn_Backup)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_AppPosition)
        Me.Controls.Add(Me.CheckBox_EnableToast)
        Me.Controls.Add(Me.CheckBox_QuickChange)
        Me.Controls.Add(Me.Btn_Import)
        Me.Controls.Add(Me.Btn_Export)
        Me.Controls.Add(Me.CheckBox_dark)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Settings"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuickClipBoard Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox_dark As CheckBox
    Friend WithEvents Btn_Export As Button
    Friend WithEvents Btn_Import As Button
    Friend WithEvents CheckBox_QuickChange As CheckBox
    Friend WithEvents CheckBox_EnableToast As CheckBox
    Friend WithEvents ComboBox_AppPosition As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Btn_Backup As Button
    Friend WithEvents CheckBox_startonwindows As CheckBox
    Friend WithEvents CheckBox_startminimized As CheckBox
    Friend WithEvents Btn_about As Button
    Friend WithEvents Btn_help As Button
    Friend WithEvents Btn_changelog As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Btn_shortcut As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TxtBox_Note As TextBox
    Friend WithEvents CheckBox_enablestartupdate As CheckBox
    Friend WithEvents TextBox_tab1title As TextBox
    Friend WithEvents TextBox_tab2title As TextBox
    Friend WithEvents TextBox_tab3title As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Button_checkupdates As Button
    Friend WithEvents Button_restore As Button
    Friend WithEvents BtnDebugLog As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents CheckBox_enabledebuglog As CheckBox
    Friend WithEvents CheckBox_useurlshort As CheckBox
    Friend WithEvents CheckBox_disabledocking As CheckBox
    Friend WithEvents ComboBox_starttab As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBox_dockingmonitor As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
End Class
