<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.ilTV = New System.Windows.Forms.ImageList(Me.components)
        Me.tv = New System.Windows.Forms.TreeView()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRecycle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.tss4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiProp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.tsddbReload = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiReloadSel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReloadTree = New System.Windows.Forms.ToolStripMenuItem()
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDel = New System.Windows.Forms.ToolStripButton()
        Me.tsbRecycle = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbRename = New System.Windows.Forms.ToolStripButton()
        Me.tsbMove = New System.Windows.Forms.ToolStripButton()
        Me.tss2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPath = New System.Windows.Forms.ToolStripButton()
        Me.tsbRun = New System.Windows.Forms.ToolStripButton()
        Me.tsbProp = New System.Windows.Forms.ToolStripButton()
        Me.tss3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbOpt = New System.Windows.Forms.ToolStripButton()
        Me.tss5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsddbLicense = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRetrieve = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsddbHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSolution = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCHome = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiRecommend = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCheckVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiHFB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHTwitter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHGP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsc = New System.Windows.Forms.ToolStripContainer()
        Me.lProgress = New System.Windows.Forms.Label()
        Me.cms.SuspendLayout()
        Me.ts.SuspendLayout()
        Me.tsc.ContentPanel.SuspendLayout()
        Me.tsc.TopToolStripPanel.SuspendLayout()
        Me.tsc.SuspendLayout()
        Me.SuspendLayout()
        '
        'ilTV
        '
        Me.ilTV.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilTV.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilTV.TransparentColor = System.Drawing.Color.Transparent
        '
        'tv
        '
        Me.tv.AccessibleDescription = ""
        Me.tv.BackColor = System.Drawing.SystemColors.Window
        Me.tv.ContextMenuStrip = Me.cms
        Me.tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tv.HideSelection = False
        Me.tv.ImageIndex = 0
        Me.tv.ImageList = Me.ilTV
        Me.tv.Location = New System.Drawing.Point(0, 0)
        Me.tv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tv.Name = "tv"
        Me.tv.SelectedImageIndex = 0
        Me.tv.Size = New System.Drawing.Size(784, 507)
        Me.tv.TabIndex = 11
        '
        'cms
        '
        Me.cms.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiDel, Me.tsmiRecycle, Me.tsmiCopy, Me.tsmiRename, Me.tsmiMove, Me.tss4, Me.tsmiPath, Me.tsmiRun, Me.tsmiProp})
        Me.cms.Name = "cms"
        Me.cms.Size = New System.Drawing.Size(311, 250)
        '
        'tsmiDel
        '
        Me.tsmiDel.Image = Global.My.Resources.Resources.delete24
        Me.tsmiDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiDel.Name = "tsmiDel"
        Me.tsmiDel.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.tsmiDel.Size = New System.Drawing.Size(310, 30)
        Me.tsmiDel.Text = "Delete"
        '
        'tsmiRecycle
        '
        Me.tsmiRecycle.Image = Global.My.Resources.Resources.recycle24
        Me.tsmiRecycle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiRecycle.Name = "tsmiRecycle"
        Me.tsmiRecycle.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.tsmiRecycle.Size = New System.Drawing.Size(310, 30)
        Me.tsmiRecycle.Text = "Move to Recycle Bin"
        '
        'tsmiCopy
        '
        Me.tsmiCopy.Image = Global.My.Resources.Resources.copy24
        Me.tsmiCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiCopy.Name = "tsmiCopy"
        Me.tsmiCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmiCopy.Size = New System.Drawing.Size(310, 30)
        Me.tsmiCopy.Text = "Copy to Folder..."
        '
        'tsmiRename
        '
        Me.tsmiRename.Image = Global.My.Resources.Resources.rename24
        Me.tsmiRename.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiRename.Name = "tsmiRename"
        Me.tsmiRename.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmiRename.Size = New System.Drawing.Size(310, 30)
        Me.tsmiRename.Text = "Rename..."
        '
        'tsmiMove
        '
        Me.tsmiMove.Image = Global.My.Resources.Resources.move24
        Me.tsmiMove.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiMove.Name = "tsmiMove"
        Me.tsmiMove.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmiMove.Size = New System.Drawing.Size(310, 30)
        Me.tsmiMove.Text = "Move to Folder..."
        '
        'tss4
        '
        Me.tss4.Name = "tss4"
        Me.tss4.Size = New System.Drawing.Size(307, 6)
        '
        'tsmiPath
        '
        Me.tsmiPath.Image = Global.My.Resources.Resources.get_path24
        Me.tsmiPath.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiPath.Name = "tsmiPath"
        Me.tsmiPath.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmiPath.Size = New System.Drawing.Size(310, 30)
        Me.tsmiPath.Text = "Get Full Path"
        '
        'tsmiRun
        '
        Me.tsmiRun.Image = Global.My.Resources.Resources.run24
        Me.tsmiRun.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiRun.Name = "tsmiRun"
        Me.tsmiRun.ShortcutKeyDisplayString = "F9 / Alt+Enter / Double-click"
        Me.tsmiRun.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmiRun.Size = New System.Drawing.Size(310, 30)
        Me.tsmiRun.Text = "Run/Open"
        '
        'tsmiProp
        '
        Me.tsmiProp.Image = Global.My.Resources.Resources.property24
        Me.tsmiProp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiProp.Name = "tsmiProp"
        Me.tsmiProp.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmiProp.Size = New System.Drawing.Size(310, 30)
        Me.tsmiProp.Text = "Properties..."
        '
        'ts
        '
        Me.ts.Dock = System.Windows.Forms.DockStyle.None
        Me.ts.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsddbReload, Me.tss1, Me.tsbDel, Me.tsbRecycle, Me.tsbCopy, Me.tsbRename, Me.tsbMove, Me.tss2, Me.tsbPath, Me.tsbRun, Me.tsbProp, Me.tss3, Me.tsbOpt, Me.tss5, Me.tsddbLicense, Me.tsddbHelp})
        Me.ts.Location = New System.Drawing.Point(3, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(678, 55)
        Me.ts.TabIndex = 13
        '
        'tsddbReload
        '
        Me.tsddbReload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsddbReload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiReloadSel, Me.tsmiReloadTree})
        Me.tsddbReload.Image = Global.My.Resources.Resources.refresh
        Me.tsddbReload.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbReload.Name = "tsddbReload"
        Me.tsddbReload.Size = New System.Drawing.Size(61, 52)
        Me.tsddbReload.ToolTipText = "Reloads resources."
        '
        'tsmiReloadSel
        '
        Me.tsmiReloadSel.Name = "tsmiReloadSel"
        Me.tsmiReloadSel.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmiReloadSel.Size = New System.Drawing.Size(271, 22)
        Me.tsmiReloadSel.Text = "Reload Selected Resource"
        '
        'tsmiReloadTree
        '
        Me.tsmiReloadTree.Name = "tsmiReloadTree"
        Me.tsmiReloadTree.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.tsmiReloadTree.Size = New System.Drawing.Size(271, 22)
        Me.tsmiReloadTree.Text = "Reload Whole Resources Tree"
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        Me.tss1.Size = New System.Drawing.Size(6, 55)
        '
        'tsbDel
        '
        Me.tsbDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDel.Image = Global.My.Resources.Resources.delete
        Me.tsbDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDel.Name = "tsbDel"
        Me.tsbDel.Size = New System.Drawing.Size(52, 52)
        Me.tsbDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbDel.ToolTipText = "Permanently deletes the selected resource <Shift+Del>."
        '
        'tsbRecycle
        '
        Me.tsbRecycle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRecycle.Image = Global.My.Resources.Resources.recycle
        Me.tsbRecycle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRecycle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRecycle.Name = "tsbRecycle"
        Me.tsbRecycle.Size = New System.Drawing.Size(52, 52)
        Me.tsbRecycle.ToolTipText = "Moves the selected resource to the Recycle Bin <Del>."
        '
        'tsbCopy
        '
        Me.tsbCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCopy.Image = Global.My.Resources.Resources.copy
        Me.tsbCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(52, 52)
        Me.tsbCopy.ToolTipText = "Copies the selected resource to another location <Ctrl+C>."
        '
        'tsbRename
        '
        Me.tsbRename.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRename.Image = Global.My.Resources.Resources.rename
        Me.tsbRename.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRename.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRename.Name = "tsbRename"
        Me.tsbRename.Size = New System.Drawing.Size(52, 52)
        Me.tsbRename.ToolTipText = "Renames the selected resource <F2>."
        '
        'tsbMove
        '
        Me.tsbMove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMove.Image = Global.My.Resources.Resources.move
        Me.tsbMove.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMove.Name = "tsbMove"
        Me.tsbMove.Size = New System.Drawing.Size(52, 52)
        Me.tsbMove.ToolTipText = "Moves the selected resource to another location <Ctrl+M>."
        '
        'tss2
        '
        Me.tss2.Name = "tss2"
        Me.tss2.Size = New System.Drawing.Size(6, 55)
        '
        'tsbPath
        '
        Me.tsbPath.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPath.Image = Global.My.Resources.Resources.get_path
        Me.tsbPath.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPath.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPath.Name = "tsbPath"
        Me.tsbPath.Size = New System.Drawing.Size(52, 52)
        Me.tsbPath.ToolTipText = "Copies the full path of the selected resource to the Clipboard <F4>."
        '
        'tsbRun
        '
        Me.tsbRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRun.Image = Global.My.Resources.Resources.run
        Me.tsbRun.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRun.Name = "tsbRun"
        Me.tsbRun.Size = New System.Drawing.Size(52, 52)
        Me.tsbRun.ToolTipText = "Runs/opens the selected resource <F9 / Alt+Enter / Double-click>."
        '
        'tsbProp
        '
        Me.tsbProp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbProp.Image = Global.My.Resources.Resources._property
        Me.tsbProp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbProp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProp.Name = "tsbProp"
        Me.tsbProp.Size = New System.Drawing.Size(52, 52)
        Me.tsbProp.ToolTipText = "Displays the properties of the selected resource <F6>."
        '
        'tss3
        '
        Me.tss3.Name = "tss3"
        Me.tss3.Size = New System.Drawing.Size(6, 55)
        '
        'tsbOpt
        '
        Me.tsbOpt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpt.Image = Global.My.Resources.Resources.options
        Me.tsbOpt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbOpt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpt.Name = "tsbOpt"
        Me.tsbOpt.Size = New System.Drawing.Size(52, 52)
        Me.tsbOpt.ToolTipText = "Displays and sets your preferences <F7>."
        '
        'tss5
        '
        Me.tss5.Name = "tss5"
        Me.tss5.Size = New System.Drawing.Size(6, 55)
        '
        'tsddbLicense
        '
        Me.tsddbLicense.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsddbLicense.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPurchase, Me.tsmiInput, Me.tsmiRetrieve})
        Me.tsddbLicense.Image = Global.My.Resources.Resources.license
        Me.tsddbLicense.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbLicense.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbLicense.Name = "tsddbLicense"
        Me.tsddbLicense.Size = New System.Drawing.Size(61, 52)
        Me.tsddbLicense.ToolTipText = "Gets your license."
        '
        'tsmiPurchase
        '
        Me.tsmiPurchase.Name = "tsmiPurchase"
        Me.tsmiPurchase.Size = New System.Drawing.Size(193, 22)
        Me.tsmiPurchase.Text = "Purchase License"
        '
        'tsmiInput
        '
        Me.tsmiInput.Name = "tsmiInput"
        Me.tsmiInput.Size = New System.Drawing.Size(193, 22)
        Me.tsmiInput.Text = "Input License Key..."
        '
        'tsmiRetrieve
        '
        Me.tsmiRetrieve.Name = "tsmiRetrieve"
        Me.tsmiRetrieve.Size = New System.Drawing.Size(193, 22)
        Me.tsmiRetrieve.Text = "Retrieve License Key"
        '
        'tsddbHelp
        '
        Me.tsddbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsddbHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHelp, Me.tsmiSupport, Me.tsmiRSupport, Me.ToolStripSeparator3, Me.tsmiHome, Me.tsmiSolution, Me.tsmiCHome, Me.ToolStripSeparator2, Me.tsmiRecommend, Me.tsmiCheckVersion, Me.ToolStripSeparator4, Me.tsmiHFB, Me.tsmiHTwitter, Me.tsmiHGP, Me.ToolStripSeparator1, Me.tsmiAbout})
        Me.tsddbHelp.Image = Global.My.Resources.Resources.help
        Me.tsddbHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbHelp.Name = "tsddbHelp"
        Me.tsddbHelp.Size = New System.Drawing.Size(61, 52)
        Me.tsddbHelp.ToolTipText = "Help."
        '
        'tsmiHelp
        '
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmiHelp.Size = New System.Drawing.Size(293, 22)
        Me.tsmiHelp.Text = "Online Help"
        '
        'tsmiSupport
        '
        Me.tsmiSupport.Name = "tsmiSupport"
        Me.tsmiSupport.Size = New System.Drawing.Size(293, 22)
        Me.tsmiSupport.Text = "Request eMail Support (Free)"
        '
        'tsmiRSupport
        '
        Me.tsmiRSupport.Name = "tsmiRSupport"
        Me.tsmiRSupport.Size = New System.Drawing.Size(293, 22)
        Me.tsmiRSupport.Text = "Request Remote Support (Fee-based)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(290, 6)
        '
        'tsmiHome
        '
        Me.tsmiHome.Name = "tsmiHome"
        Me.tsmiHome.Size = New System.Drawing.Size(293, 22)
        Me.tsmiHome.Text = "Product Homepage"
        '
        'tsmiSolution
        '
        Me.tsmiSolution.Name = "tsmiSolution"
        Me.tsmiSolution.Size = New System.Drawing.Size(293, 22)
        Me.tsmiSolution.Text = "View All 1Tree Products"
        '
        'tsmiCHome
        '
        Me.tsmiCHome.Name = "tsmiCHome"
        Me.tsmiCHome.Size = New System.Drawing.Size(293, 22)
        Me.tsmiCHome.Text = "Company Homepage"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(290, 6)
        '
        'tsmiRecommend
        '
        Me.tsmiRecommend.Name = "tsmiRecommend"
        Me.tsmiRecommend.Size = New System.Drawing.Size(293, 22)
        Me.tsmiRecommend.Text = "Recommend to Friends"
        '
        'tsmiCheckVersion
        '
        Me.tsmiCheckVersion.Name = "tsmiCheckVersion"
        Me.tsmiCheckVersion.Size = New System.Drawing.Size(293, 22)
        Me.tsmiCheckVersion.Text = "Check Latest Version"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(290, 6)
        '
        'tsmiHFB
        '
        Me.tsmiHFB.Name = "tsmiHFB"
        Me.tsmiHFB.Size = New System.Drawing.Size(293, 22)
        Me.tsmiHFB.Text = "Find Us on facebook"
        '
        'tsmiHTwitter
        '
        Me.tsmiHTwitter.Name = "tsmiHTwitter"
        Me.tsmiHTwitter.Size = New System.Drawing.Size(293, 22)
        Me.tsmiHTwitter.Text = "Find Us on Twitter"
        '
        'tsmiHGP
        '
        Me.tsmiHGP.Name = "tsmiHGP"
        Me.tsmiHGP.Size = New System.Drawing.Size(293, 22)
        Me.tsmiHGP.Text = "Find Us on Google+"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(290, 6)
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(293, 22)
        Me.tsmiAbout.Text = "About 1Tree Basic"
        '
        'tsc
        '
        '
        'tsc.ContentPanel
        '
        Me.tsc.ContentPanel.Controls.Add(Me.tv)
        Me.tsc.ContentPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tsc.ContentPanel.Size = New System.Drawing.Size(784, 507)
        Me.tsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsc.Location = New System.Drawing.Point(0, 0)
        Me.tsc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tsc.Name = "tsc"
        Me.tsc.Size = New System.Drawing.Size(784, 562)
        Me.tsc.TabIndex = 14
        '
        'tsc.TopToolStripPanel
        '
        Me.tsc.TopToolStripPanel.Controls.Add(Me.ts)
        '
        'lProgress
        '
        Me.lProgress.AutoSize = True
        Me.lProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lProgress.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lProgress.ForeColor = System.Drawing.Color.Yellow
        Me.lProgress.Location = New System.Drawing.Point(237, 302)
        Me.lProgress.Name = "lProgress"
        Me.lProgress.Size = New System.Drawing.Size(311, 35)
        Me.lProgress.TabIndex = 132
        Me.lProgress.Text = "Testing, please wait..."
        Me.lProgress.Visible = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.lProgress)
        Me.Controls.Add(Me.tsc)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "1Tree Basic (Trial Version)"
        Me.cms.ResumeLayout(False)
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.tsc.ContentPanel.ResumeLayout(False)
        Me.tsc.TopToolStripPanel.ResumeLayout(False)
        Me.tsc.TopToolStripPanel.PerformLayout()
        Me.tsc.ResumeLayout(False)
        Me.tsc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ilTV As System.Windows.Forms.ImageList
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRecycle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tss1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tss2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents tss3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbOpt As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsc As System.Windows.Forms.ToolStripContainer
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMove As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPath As System.Windows.Forms.ToolStripButton
    Friend WithEvents cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRecycle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tss4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiProp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lProgress As System.Windows.Forms.Label
    Friend WithEvents tss5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsddbLicense As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsddbHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRetrieve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRecommend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCheckVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsddbReload As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiReloadSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReloadTree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHFB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHTwitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHGP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiCHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmiRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSolution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRSupport As System.Windows.Forms.ToolStripMenuItem

End Class
