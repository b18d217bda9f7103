Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDI))
        Me.msMainMenu = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromLRNSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromCPMDairy308ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CNCPS50ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutosaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrinterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MapGASToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FeedLibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CPUUsageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedLibrariesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepairCompressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoSaveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinutesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinutesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinutesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinutesToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.DownloadRNSforRScripts = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RALRANIXForRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtendSimToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.statusStripMDI = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.saveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.openFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.timerAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.importFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.C1ToolBar1 = New C1.Win.C1Command.C1ToolBar()
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.C1Command1 = New C1.Win.C1Command.C1Command()
        Me.C1Command2 = New C1.Win.C1Command.C1Command()
        Me.C1Command3 = New C1.Win.C1Command.C1Command()
        Me.C1Command4 = New C1.Win.C1Command.C1Command()
        Me.C1Command6 = New C1.Win.C1Command.C1Command()
        Me.C1Command5 = New C1.Win.C1Command.C1Command()
        Me.C1Command7 = New C1.Win.C1Command.C1Command()
        Me.C1Command8 = New C1.Win.C1Command.C1Command()
        Me.C1Command9 = New C1.Win.C1Command.C1Command()
        Me.C1Command10 = New C1.Win.C1Command.C1Command()
        Me.C1Command11 = New C1.Win.C1Command.C1Command()
        Me.C1Command12 = New C1.Win.C1Command.C1Command()
        Me.C1Command13 = New C1.Win.C1Command.C1Command()
        Me.C1CommandLink11 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink13 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink12 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink()
        Me.msMainMenu.SuspendLayout()
        Me.statusStripMDI.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msMainMenu
        '
        resources.ApplyResources(Me.msMainMenu, "msMainMenu")
        Me.msMainMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.msMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.msMainMenu.MdiWindowListItem = Me.WindowToolStripMenuItem
        Me.msMainMenu.Name = "msMainMenu"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.PropertiesToolStripMenuItem, Me.ImportToolStripMenuItem, Me.RecentFilesToolStripMenuItem, Me.ToolStripSeparator1, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.AutosaveToolStripMenuItem, Me.ToolStripSeparator2, Me.PrinterToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        resources.ApplyResources(Me.NewToolStripMenuItem, "NewToolStripMenuItem")
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        resources.ApplyResources(Me.OpenToolStripMenuItem, "OpenToolStripMenuItem")
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        resources.ApplyResources(Me.PropertiesToolStripMenuItem, "PropertiesToolStripMenuItem")
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromLRNSToolStripMenuItem, Me.FromCPMDairy308ToolStripMenuItem, Me.CNCPS50ToolStripMenuItem})
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        resources.ApplyResources(Me.ImportToolStripMenuItem, "ImportToolStripMenuItem")
        '
        'FromLRNSToolStripMenuItem
        '
        Me.FromLRNSToolStripMenuItem.Name = "FromLRNSToolStripMenuItem"
        resources.ApplyResources(Me.FromLRNSToolStripMenuItem, "FromLRNSToolStripMenuItem")
        '
        'FromCPMDairy308ToolStripMenuItem
        '
        Me.FromCPMDairy308ToolStripMenuItem.Name = "FromCPMDairy308ToolStripMenuItem"
        resources.ApplyResources(Me.FromCPMDairy308ToolStripMenuItem, "FromCPMDairy308ToolStripMenuItem")
        '
        'CNCPS50ToolStripMenuItem
        '
        Me.CNCPS50ToolStripMenuItem.Name = "CNCPS50ToolStripMenuItem"
        resources.ApplyResources(Me.CNCPS50ToolStripMenuItem, "CNCPS50ToolStripMenuItem")
        '
        'RecentFilesToolStripMenuItem
        '
        Me.RecentFilesToolStripMenuItem.Name = "RecentFilesToolStripMenuItem"
        resources.ApplyResources(Me.RecentFilesToolStripMenuItem, "RecentFilesToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        resources.ApplyResources(Me.SaveAsToolStripMenuItem, "SaveAsToolStripMenuItem")
        '
        'AutosaveToolStripMenuItem
        '
        Me.AutosaveToolStripMenuItem.CheckOnClick = True
        Me.AutosaveToolStripMenuItem.Name = "AutosaveToolStripMenuItem"
        resources.ApplyResources(Me.AutosaveToolStripMenuItem, "AutosaveToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'PrinterToolStripMenuItem
        '
        Me.PrinterToolStripMenuItem.Name = "PrinterToolStripMenuItem"
        resources.ApplyResources(Me.PrinterToolStripMenuItem, "PrinterToolStripMenuItem")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MapGASToolStripMenuItem, Me.RationToolStripMenuItem, Me.InputsToolStripMenuItem, Me.FeedsToolStripMenuItem, Me.ParametersToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.ToolStripSeparator3, Me.FeedLibraryToolStripMenuItem, Me.DocPreviewToolStripMenuItem, Me.CPUUsageToolStripMenuItem, Me.ToolStripSeparator5, Me.ToolbarToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        resources.ApplyResources(Me.ViewToolStripMenuItem, "ViewToolStripMenuItem")
        '
        'MapGASToolStripMenuItem
        '
        Me.MapGASToolStripMenuItem.Name = "MapGASToolStripMenuItem"
        resources.ApplyResources(Me.MapGASToolStripMenuItem, "MapGASToolStripMenuItem")
        '
        'RationToolStripMenuItem
        '
        Me.RationToolStripMenuItem.Name = "RationToolStripMenuItem"
        resources.ApplyResources(Me.RationToolStripMenuItem, "RationToolStripMenuItem")
        '
        'InputsToolStripMenuItem
        '
        Me.InputsToolStripMenuItem.Name = "InputsToolStripMenuItem"
        resources.ApplyResources(Me.InputsToolStripMenuItem, "InputsToolStripMenuItem")
        '
        'FeedsToolStripMenuItem
        '
        Me.FeedsToolStripMenuItem.Name = "FeedsToolStripMenuItem"
        resources.ApplyResources(Me.FeedsToolStripMenuItem, "FeedsToolStripMenuItem")
        '
        'ParametersToolStripMenuItem
        '
        Me.ParametersToolStripMenuItem.Name = "ParametersToolStripMenuItem"
        resources.ApplyResources(Me.ParametersToolStripMenuItem, "ParametersToolStripMenuItem")
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        resources.ApplyResources(Me.ReportsToolStripMenuItem, "ReportsToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'FeedLibraryToolStripMenuItem
        '
        Me.FeedLibraryToolStripMenuItem.Name = "FeedLibraryToolStripMenuItem"
        resources.ApplyResources(Me.FeedLibraryToolStripMenuItem, "FeedLibraryToolStripMenuItem")
        '
        'DocPreviewToolStripMenuItem
        '
        Me.DocPreviewToolStripMenuItem.Name = "DocPreviewToolStripMenuItem"
        resources.ApplyResources(Me.DocPreviewToolStripMenuItem, "DocPreviewToolStripMenuItem")
        '
        'CPUUsageToolStripMenuItem
        '
        Me.CPUUsageToolStripMenuItem.Name = "CPUUsageToolStripMenuItem"
        resources.ApplyResources(Me.CPUUsageToolStripMenuItem, "CPUUsageToolStripMenuItem")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'ToolbarToolStripMenuItem
        '
        Me.ToolbarToolStripMenuItem.Name = "ToolbarToolStripMenuItem"
        resources.ApplyResources(Me.ToolbarToolStripMenuItem, "ToolbarToolStripMenuItem")
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FeedLibrariesToolStripMenuItem, Me.ProgramToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        resources.ApplyResources(Me.SettingsToolStripMenuItem, "SettingsToolStripMenuItem")
        '
        'FeedLibrariesToolStripMenuItem
        '
        Me.FeedLibrariesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManagementToolStripMenuItem, Me.RepairCompressToolStripMenuItem})
        Me.FeedLibrariesToolStripMenuItem.Name = "FeedLibrariesToolStripMenuItem"
        resources.ApplyResources(Me.FeedLibrariesToolStripMenuItem, "FeedLibrariesToolStripMenuItem")
        '
        'ManagementToolStripMenuItem
        '
        Me.ManagementToolStripMenuItem.Name = "ManagementToolStripMenuItem"
        resources.ApplyResources(Me.ManagementToolStripMenuItem, "ManagementToolStripMenuItem")
        '
        'RepairCompressToolStripMenuItem
        '
        Me.RepairCompressToolStripMenuItem.Name = "RepairCompressToolStripMenuItem"
        resources.ApplyResources(Me.RepairCompressToolStripMenuItem, "RepairCompressToolStripMenuItem")
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutoSaveToolStripMenuItem1, Me.AutoOpenToolStripMenuItem, Me.AutoSelectToolStripMenuItem, Me.ToolStripSeparator6, Me.DownloadRNSforRScripts})
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        resources.ApplyResources(Me.ProgramToolStripMenuItem, "ProgramToolStripMenuItem")
        '
        'AutoSaveToolStripMenuItem1
        '
        Me.AutoSaveToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinuteToolStripMenuItem, Me.MinutesToolStripMenuItem, Me.MinutesToolStripMenuItem1, Me.MinutesToolStripMenuItem2, Me.MinutesToolStripMenuItem3})
        Me.AutoSaveToolStripMenuItem1.Name = "AutoSaveToolStripMenuItem1"
        resources.ApplyResources(Me.AutoSaveToolStripMenuItem1, "AutoSaveToolStripMenuItem1")
        '
        'MinuteToolStripMenuItem
        '
        Me.MinuteToolStripMenuItem.Name = "MinuteToolStripMenuItem"
        resources.ApplyResources(Me.MinuteToolStripMenuItem, "MinuteToolStripMenuItem")
        '
        'MinutesToolStripMenuItem
        '
        Me.MinutesToolStripMenuItem.Checked = True
        Me.MinutesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MinutesToolStripMenuItem.Name = "MinutesToolStripMenuItem"
        resources.ApplyResources(Me.MinutesToolStripMenuItem, "MinutesToolStripMenuItem")
        '
        'MinutesToolStripMenuItem1
        '
        Me.MinutesToolStripMenuItem1.Name = "MinutesToolStripMenuItem1"
        resources.ApplyResources(Me.MinutesToolStripMenuItem1, "MinutesToolStripMenuItem1")
        '
        'MinutesToolStripMenuItem2
        '
        Me.MinutesToolStripMenuItem2.Name = "MinutesToolStripMenuItem2"
        resources.ApplyResources(Me.MinutesToolStripMenuItem2, "MinutesToolStripMenuItem2")
        '
        'MinutesToolStripMenuItem3
        '
        Me.MinutesToolStripMenuItem3.Name = "MinutesToolStripMenuItem3"
        resources.ApplyResources(Me.MinutesToolStripMenuItem3, "MinutesToolStripMenuItem3")
        '
        'AutoOpenToolStripMenuItem
        '
        Me.AutoOpenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewFileToolStripMenuItem, Me.LastFileToolStripMenuItem})
        Me.AutoOpenToolStripMenuItem.Name = "AutoOpenToolStripMenuItem"
        resources.ApplyResources(Me.AutoOpenToolStripMenuItem, "AutoOpenToolStripMenuItem")
        '
        'NewFileToolStripMenuItem
        '
        Me.NewFileToolStripMenuItem.Checked = True
        Me.NewFileToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NewFileToolStripMenuItem.Name = "NewFileToolStripMenuItem"
        resources.ApplyResources(Me.NewFileToolStripMenuItem, "NewFileToolStripMenuItem")
        '
        'LastFileToolStripMenuItem
        '
        Me.LastFileToolStripMenuItem.Name = "LastFileToolStripMenuItem"
        resources.ApplyResources(Me.LastFileToolStripMenuItem, "LastFileToolStripMenuItem")
        '
        'AutoSelectToolStripMenuItem
        '
        Me.AutoSelectToolStripMenuItem.Checked = True
        Me.AutoSelectToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoSelectToolStripMenuItem.Name = "AutoSelectToolStripMenuItem"
        resources.ApplyResources(Me.AutoSelectToolStripMenuItem, "AutoSelectToolStripMenuItem")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'DownloadRNSforRScripts
        '
        Me.DownloadRNSforRScripts.Name = "DownloadRNSforRScripts"
        resources.ApplyResources(Me.DownloadRNSforRScripts, "DownloadRNSforRScripts")
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RALRANIXForRToolStripMenuItem, Me.ExtendSimToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        '
        'RALRANIXForRToolStripMenuItem
        '
        Me.RALRANIXForRToolStripMenuItem.Name = "RALRANIXForRToolStripMenuItem"
        resources.ApplyResources(Me.RALRANIXForRToolStripMenuItem, "RALRANIXForRToolStripMenuItem")
        '
        'ExtendSimToolStripMenuItem
        '
        Me.ExtendSimToolStripMenuItem.Name = "ExtendSimToolStripMenuItem"
        resources.ApplyResources(Me.ExtendSimToolStripMenuItem, "ExtendSimToolStripMenuItem")
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultLayoutToolStripMenuItem})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        resources.ApplyResources(Me.WindowToolStripMenuItem, "WindowToolStripMenuItem")
        '
        'DefaultLayoutToolStripMenuItem
        '
        Me.DefaultLayoutToolStripMenuItem.Name = "DefaultLayoutToolStripMenuItem"
        resources.ApplyResources(Me.DefaultLayoutToolStripMenuItem, "DefaultLayoutToolStripMenuItem")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem, Me.RegisterToolStripMenuItem, Me.WebsiteToolStripMenuItem, Me.UpdateToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        resources.ApplyResources(Me.ManualToolStripMenuItem, "ManualToolStripMenuItem")
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        resources.ApplyResources(Me.RegisterToolStripMenuItem, "RegisterToolStripMenuItem")
        '
        'WebsiteToolStripMenuItem
        '
        Me.WebsiteToolStripMenuItem.Name = "WebsiteToolStripMenuItem"
        resources.ApplyResources(Me.WebsiteToolStripMenuItem, "WebsiteToolStripMenuItem")
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        resources.ApplyResources(Me.UpdateToolStripMenuItem, "UpdateToolStripMenuItem")
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        '
        'statusStripMDI
        '
        resources.ApplyResources(Me.statusStripMDI, "statusStripMDI")
        Me.statusStripMDI.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.statusStripMDI.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statusStripMDI.Name = "statusStripMDI"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'tsslStatus
        '
        Me.tsslStatus.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tsslStatus, "tsslStatus")
        Me.tsslStatus.Name = "tsslStatus"
        '
        'saveFileDialog
        '
        Me.saveFileDialog.DefaultExt = "RALRANIX"
        resources.ApplyResources(Me.saveFileDialog, "saveFileDialog")
        '
        'openFileDialog
        '
        Me.openFileDialog.DefaultExt = "RALRANIX"
        resources.ApplyResources(Me.openFileDialog, "openFileDialog")
        '
        'importFileDialog
        '
        Me.importFileDialog.DefaultExt = "ssn"
        resources.ApplyResources(Me.importFileDialog, "importFileDialog")
        '
        'PrintDialog
        '
        Me.PrintDialog.UseEXDialog = True
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        '
        'C1ToolBar1
        '
        resources.ApplyResources(Me.C1ToolBar1, "C1ToolBar1")
        Me.C1ToolBar1.BackImageInImageBar = True
        Me.C1ToolBar1.Border.Width = 4
        Me.C1ToolBar1.ButtonLayoutHorz = C1.Win.C1Command.ButtonLayoutEnum.TextBelowImage
        Me.C1ToolBar1.ButtonLookEnforceHorz = True
        Me.C1ToolBar1.ButtonLookEnforceVert = True
        Me.C1ToolBar1.ButtonLookHorz = CType((C1.Win.C1Command.ButtonLookFlags.Image Or C1.Win.C1Command.ButtonLookFlags.Text), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar1.ButtonLookVert = CType((C1.Win.C1Command.ButtonLookFlags.Image Or C1.Win.C1Command.ButtonLookFlags.Text), C1.Win.C1Command.ButtonLookFlags)
        Me.C1ToolBar1.ButtonWidth = 96
        Me.C1ToolBar1.CommandHolder = Me.C1CommandHolder1
        Me.C1ToolBar1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink11, Me.C1CommandLink9, Me.C1CommandLink10, Me.C1CommandLink13, Me.C1CommandLink8, Me.C1CommandLink6, Me.C1CommandLink1, Me.C1CommandLink2, Me.C1CommandLink3, Me.C1CommandLink4, Me.C1CommandLink12, Me.C1CommandLink5, Me.C1CommandLink7})
        Me.C1ToolBar1.MinButtonSize = 64
        Me.C1ToolBar1.Movable = False
        Me.C1ToolBar1.Name = "C1ToolBar1"
        Me.C1ToolBar1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.C1ToolBar1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.C1Command1)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command2)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command3)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command4)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command6)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command5)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command7)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command8)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command9)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command10)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command11)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command12)
        Me.C1CommandHolder1.Commands.Add(Me.C1Command13)
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1Command1
        '
        Me.C1Command1.Image = Global.RALRANIX.My.Resources.Resources.ni0120_48
        Me.C1Command1.Name = "C1Command1"
        Me.C1Command1.Pressed = True
        resources.ApplyResources(Me.C1Command1, "C1Command1")
        '
        'C1Command2
        '
        Me.C1Command2.Image = Global.RALRANIX.My.Resources.Resources.ac0029_481
        Me.C1Command2.Name = "C1Command2"
        Me.C1Command2.Pressed = True
        resources.ApplyResources(Me.C1Command2, "C1Command2")
        '
        'C1Command3
        '
        Me.C1Command3.Image = Global.RALRANIX.My.Resources.Resources.brand_48
        Me.C1Command3.Name = "C1Command3"
        Me.C1Command3.Pressed = True
        resources.ApplyResources(Me.C1Command3, "C1Command3")
        '
        'C1Command4
        '
        Me.C1Command4.Image = Global.RALRANIX.My.Resources.Resources.wi0124_481
        Me.C1Command4.Name = "C1Command4"
        Me.C1Command4.Pressed = True
        resources.ApplyResources(Me.C1Command4, "C1Command4")
        '
        'C1Command6
        '
        Me.C1Command6.Image = Global.RALRANIX.My.Resources.Resources.ni0117_48
        Me.C1Command6.Name = "C1Command6"
        resources.ApplyResources(Me.C1Command6, "C1Command6")
        '
        'C1Command5
        '
        Me.C1Command5.Image = Global.RALRANIX.My.Resources.Resources.RNSrVur_48
        Me.C1Command5.Name = "C1Command5"
        resources.ApplyResources(Me.C1Command5, "C1Command5")
        '
        'C1Command7
        '
        Me.C1Command7.Image = CType(resources.GetObject("C1Command7.Image"), System.Drawing.Image)
        Me.C1Command7.Name = "C1Command7"
        resources.ApplyResources(Me.C1Command7, "C1Command7")
        '
        'C1Command8
        '
        Me.C1Command8.Image = Global.RALRANIX.My.Resources.Resources.vn0005_48
        Me.C1Command8.Name = "C1Command8"
        resources.ApplyResources(Me.C1Command8, "C1Command8")
        '
        'C1Command9
        '
        Me.C1Command9.Image = Global.RALRANIX.My.Resources.Resources.ni0045_48
        Me.C1Command9.Name = "C1Command9"
        resources.ApplyResources(Me.C1Command9, "C1Command9")
        '
        'C1Command10
        '
        Me.C1Command10.Image = Global.RALRANIX.My.Resources.Resources.wi0056_48
        Me.C1Command10.Name = "C1Command10"
        resources.ApplyResources(Me.C1Command10, "C1Command10")
        '
        'C1Command11
        '
        Me.C1Command11.Image = Global.RALRANIX.My.Resources.Resources.wi0028_48
        Me.C1Command11.Name = "C1Command11"
        resources.ApplyResources(Me.C1Command11, "C1Command11")
        '
        'C1Command12
        '
        Me.C1Command12.Image = Global.RALRANIX.My.Resources.Resources.ac0062_481
        Me.C1Command12.Name = "C1Command12"
        resources.ApplyResources(Me.C1Command12, "C1Command12")
        '
        'C1Command13
        '
        Me.C1Command13.Image = Global.RALRANIX.My.Resources.Resources.nd0027_481
        Me.C1Command13.Name = "C1Command13"
        resources.ApplyResources(Me.C1Command13, "C1Command13")
        '
        'C1CommandLink11
        '
        Me.C1CommandLink11.Command = Me.C1Command11
        Me.C1CommandLink11.Padding = New System.Windows.Forms.Padding(2)
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.C1Command9
        Me.C1CommandLink9.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink9.SortOrder = 1
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.C1Command10
        Me.C1CommandLink10.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink10.SortOrder = 2
        '
        'C1CommandLink13
        '
        Me.C1CommandLink13.Command = Me.C1Command13
        Me.C1CommandLink13.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink13.SortOrder = 3
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.C1Command8
        Me.C1CommandLink8.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink8.SortOrder = 4
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.C1Command6
        Me.C1CommandLink6.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink6.SortOrder = 5
        resources.ApplyResources(Me.C1CommandLink6, "C1CommandLink6")
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.C1Command1
        Me.C1CommandLink1.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink1.SortOrder = 6
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.C1Command2
        Me.C1CommandLink2.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink2.SortOrder = 7
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.C1Command3
        Me.C1CommandLink3.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink3.SortOrder = 8
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.C1Command4
        Me.C1CommandLink4.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink4.SortOrder = 9
        '
        'C1CommandLink12
        '
        Me.C1CommandLink12.Command = Me.C1Command12
        Me.C1CommandLink12.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink12.SortOrder = 10
        resources.ApplyResources(Me.C1CommandLink12, "C1CommandLink12")
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.C1Command5
        Me.C1CommandLink5.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink5.SortOrder = 11
        resources.ApplyResources(Me.C1CommandLink5, "C1CommandLink5")
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.C1Command7
        Me.C1CommandLink7.Padding = New System.Windows.Forms.Padding(2)
        Me.C1CommandLink7.SortOrder = 12
        '
        'frmMDI
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.C1ToolBar1)
        Me.Controls.Add(Me.statusStripMDI)
        Me.Controls.Add(Me.msMainMenu)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmMDI"
        Me.msMainMenu.ResumeLayout(False)
        Me.msMainMenu.PerformLayout()
        Me.statusStripMDI.ResumeLayout(False)
        Me.statusStripMDI.PerformLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
