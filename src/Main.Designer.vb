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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.ilTV = New System.Windows.Forms.ImageList(Me.components)
        Me.tv = New System.Windows.Forms.TreeView
        Me.cmsLeft = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiRename = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPath = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRun = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiProp = New System.Windows.Forms.ToolStripMenuItem
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.tsddbReload = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsmiReloadSel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiReloadTree = New System.Windows.Forms.ToolStripMenuItem
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbRename = New System.Windows.Forms.ToolStripButton
        Me.tsbPath = New System.Windows.Forms.ToolStripButton
        Me.tsbRun = New System.Windows.Forms.ToolStripButton
        Me.tsbProp = New System.Windows.Forms.ToolStripButton
        Me.tss2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbRecycle = New System.Windows.Forms.ToolStripButton
        Me.tsbDel = New System.Windows.Forms.ToolStripButton
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton
        Me.tsbMove = New System.Windows.Forms.ToolStripButton
        Me.tss3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbOpt = New System.Windows.Forms.ToolStripButton
        Me.tss5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsddbLicense = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsmiPurchase = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiInput = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRetrieve = New System.Windows.Forms.ToolStripMenuItem
        Me.tsddbHelp = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiNew = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSupport = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiHome = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCHome = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiTrans = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiRecommend = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCheckVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiHFB = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHTwitter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.tsddbLang = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsc = New System.Windows.Forms.ToolStripContainer
        Me.ss = New System.Windows.Forms.StatusStrip
        Me.tsslHL = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslSum = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslLicense = New System.Windows.Forms.ToolStripStatusLabel
        Me.sc = New System.Windows.Forms.SplitContainer
        Me.lbCRS = New System.Windows.Forms.ListBox
        Me.cmsRight = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiVFS = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiVCU = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRecycle = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiMove = New System.Windows.Forms.ToolStripMenuItem
        Me.lProgress = New System.Windows.Forms.Label
        Me.tBg = New System.Windows.Forms.Timer(Me.components)
        Me.cmsLeft.SuspendLayout()
        Me.ts.SuspendLayout()
        Me.tsc.BottomToolStripPanel.SuspendLayout()
        Me.tsc.ContentPanel.SuspendLayout()
        Me.tsc.TopToolStripPanel.SuspendLayout()
        Me.tsc.SuspendLayout()
        Me.ss.SuspendLayout()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        Me.cmsRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'ilTV
        '
        Me.ilTV.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilTV.ImageSize = New System.Drawing.Size(20, 16)
        Me.ilTV.TransparentColor = System.Drawing.Color.Transparent
        '
        'tv
        '
        Me.tv.AccessibleDescription = ""
        Me.tv.CheckBoxes = True
        Me.tv.ContextMenuStrip = Me.cmsLeft
        Me.tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv.HideSelection = False
        Me.tv.ImageIndex = 0
        Me.tv.ImageList = Me.ilTV
        Me.tv.Location = New System.Drawing.Point(0, 0)
        Me.tv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tv.Name = "tv"
        Me.tv.SelectedImageIndex = 0
        Me.tv.Size = New System.Drawing.Size(415, 470)
        Me.tv.TabIndex = 11
        '
        'cmsLeft
        '
        Me.cmsLeft.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRename, Me.tsmiPath, Me.tsmiRun, Me.tsmiProp})
        Me.cmsLeft.Name = "cms"
        Me.cmsLeft.Size = New System.Drawing.Size(209, 124)
        '
        'tsmiRename
        '
        Me.tsmiRename.AccessibleDescription = "rename2"
        Me.tsmiRename.Image = Global.My.Resources.Resources.rename24
        Me.tsmiRename.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiRename.Name = "tsmiRename"
        Me.tsmiRename.ShortcutKeyDisplayString = "F2"
        Me.tsmiRename.Size = New System.Drawing.Size(208, 30)
        Me.tsmiRename.Text = "Rename..."
        '
        'tsmiPath
        '
        Me.tsmiPath.AccessibleDescription = "fpath"
        Me.tsmiPath.Image = Global.My.Resources.Resources.get_path24
        Me.tsmiPath.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiPath.Name = "tsmiPath"
        Me.tsmiPath.ShortcutKeyDisplayString = "F4"
        Me.tsmiPath.Size = New System.Drawing.Size(208, 30)
        Me.tsmiPath.Text = "Copy full path"
        '
        'tsmiRun
        '
        Me.tsmiRun.AccessibleDescription = "open"
        Me.tsmiRun.Image = Global.My.Resources.Resources.run24
        Me.tsmiRun.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiRun.Name = "tsmiRun"
        Me.tsmiRun.ShortcutKeyDisplayString = "Double-click"
        Me.tsmiRun.Size = New System.Drawing.Size(208, 30)
        Me.tsmiRun.Text = "Open/run"
        '
        'tsmiProp
        '
        Me.tsmiProp.AccessibleDescription = "pro1"
        Me.tsmiProp.Image = Global.My.Resources.Resources.property24
        Me.tsmiProp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiProp.Name = "tsmiProp"
        Me.tsmiProp.ShortcutKeyDisplayString = "Alt+Enter"
        Me.tsmiProp.Size = New System.Drawing.Size(208, 30)
        Me.tsmiProp.Text = "Properties…"
        '
        'ts
        '
        Me.ts.Dock = System.Windows.Forms.DockStyle.None
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsddbReload, Me.tss1, Me.tsbRename, Me.tsbPath, Me.tsbRun, Me.tsbProp, Me.tss2, Me.tsbRecycle, Me.tsbDel, Me.tsbCopy, Me.tsbMove, Me.tss3, Me.tsbOpt, Me.tss5, Me.tsddbLicense, Me.tsddbHelp, Me.tsddbLang})
        Me.ts.Location = New System.Drawing.Point(3, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(739, 55)
        Me.ts.TabIndex = 13
        '
        'tsddbReload
        '
        Me.tsddbReload.AccessibleName = "ref_tip"
        Me.tsddbReload.AutoSize = False
        Me.tsddbReload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsddbReload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiReloadSel, Me.tsmiReloadTree})
        Me.tsddbReload.Image = Global.My.Resources.Resources.refresh
        Me.tsddbReload.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbReload.Name = "tsddbReload"
        Me.tsddbReload.Size = New System.Drawing.Size(61, 52)
        '
        'tsmiReloadSel
        '
        Me.tsmiReloadSel.AccessibleDescription = "reload_hl"
        Me.tsmiReloadSel.Name = "tsmiReloadSel"
        Me.tsmiReloadSel.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmiReloadSel.Size = New System.Drawing.Size(246, 22)
        Me.tsmiReloadSel.Text = "Reloads highlighted resource"
        '
        'tsmiReloadTree
        '
        Me.tsmiReloadTree.AccessibleDescription = "reload_all"
        Me.tsmiReloadTree.Name = "tsmiReloadTree"
        Me.tsmiReloadTree.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.tsmiReloadTree.Size = New System.Drawing.Size(246, 22)
        Me.tsmiReloadTree.Text = "Reloads whole resources tree"
        '
        'tss1
        '
        Me.tss1.AutoSize = False
        Me.tss1.Name = "tss1"
        Me.tss1.Size = New System.Drawing.Size(6, 55)
        '
        'tsbRename
        '
        Me.tsbRename.AccessibleName = "rename_res"
        Me.tsbRename.AutoSize = False
        Me.tsbRename.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRename.Image = Global.My.Resources.Resources.rename
        Me.tsbRename.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRename.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRename.Name = "tsbRename"
        Me.tsbRename.Size = New System.Drawing.Size(52, 52)
        '
        'tsbPath
        '
        Me.tsbPath.AccessibleName = "path_res"
        Me.tsbPath.AutoSize = False
        Me.tsbPath.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPath.Image = Global.My.Resources.Resources.get_path
        Me.tsbPath.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPath.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPath.Name = "tsbPath"
        Me.tsbPath.Size = New System.Drawing.Size(52, 52)
        '
        'tsbRun
        '
        Me.tsbRun.AccessibleName = "run_res"
        Me.tsbRun.AutoSize = False
        Me.tsbRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRun.Image = Global.My.Resources.Resources.run
        Me.tsbRun.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRun.Name = "tsbRun"
        Me.tsbRun.Size = New System.Drawing.Size(52, 52)
        '
        'tsbProp
        '
        Me.tsbProp.AccessibleName = "pro_res"
        Me.tsbProp.AutoSize = False
        Me.tsbProp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbProp.Image = Global.My.Resources.Resources._property
        Me.tsbProp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbProp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProp.Name = "tsbProp"
        Me.tsbProp.Size = New System.Drawing.Size(52, 52)
        '
        'tss2
        '
        Me.tss2.AutoSize = False
        Me.tss2.Name = "tss2"
        Me.tss2.Size = New System.Drawing.Size(6, 55)
        '
        'tsbRecycle
        '
        Me.tsbRecycle.AccessibleName = "rb_1tp"
        Me.tsbRecycle.AutoSize = False
        Me.tsbRecycle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRecycle.Image = Global.My.Resources.Resources.recycle
        Me.tsbRecycle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRecycle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRecycle.Name = "tsbRecycle"
        Me.tsbRecycle.Size = New System.Drawing.Size(52, 52)
        '
        'tsbDel
        '
        Me.tsbDel.AccessibleName = "del_1tp"
        Me.tsbDel.AutoSize = False
        Me.tsbDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDel.Image = Global.My.Resources.Resources.delete
        Me.tsbDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDel.Name = "tsbDel"
        Me.tsbDel.Size = New System.Drawing.Size(52, 52)
        Me.tsbDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCopy
        '
        Me.tsbCopy.AccessibleName = "copy_1tp"
        Me.tsbCopy.AutoSize = False
        Me.tsbCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCopy.Image = Global.My.Resources.Resources.copy
        Me.tsbCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(52, 52)
        '
        'tsbMove
        '
        Me.tsbMove.AccessibleName = "move_1tp"
        Me.tsbMove.AutoSize = False
        Me.tsbMove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMove.Image = Global.My.Resources.Resources.move
        Me.tsbMove.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMove.Name = "tsbMove"
        Me.tsbMove.Size = New System.Drawing.Size(52, 52)
        '
        'tss3
        '
        Me.tss3.AutoSize = False
        Me.tss3.Name = "tss3"
        Me.tss3.Size = New System.Drawing.Size(6, 55)
        '
        'tsbOpt
        '
        Me.tsbOpt.AccessibleName = "we_opt_tip"
        Me.tsbOpt.AutoSize = False
        Me.tsbOpt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpt.Image = Global.My.Resources.Resources.options
        Me.tsbOpt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbOpt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpt.Name = "tsbOpt"
        Me.tsbOpt.Size = New System.Drawing.Size(52, 52)
        '
        'tss5
        '
        Me.tss5.AutoSize = False
        Me.tss5.Name = "tss5"
        Me.tss5.Size = New System.Drawing.Size(6, 55)
        '
        'tsddbLicense
        '
        Me.tsddbLicense.AccessibleName = "license"
        Me.tsddbLicense.AutoSize = False
        Me.tsddbLicense.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsddbLicense.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPurchase, Me.tsmiInput, Me.tsmiRetrieve})
        Me.tsddbLicense.Image = Global.My.Resources.Resources.license
        Me.tsddbLicense.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbLicense.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbLicense.Name = "tsddbLicense"
        Me.tsddbLicense.Size = New System.Drawing.Size(61, 52)
        '
        'tsmiPurchase
        '
        Me.tsmiPurchase.AccessibleDescription = "purchase"
        Me.tsmiPurchase.Name = "tsmiPurchase"
        Me.tsmiPurchase.Size = New System.Drawing.Size(171, 22)
        Me.tsmiPurchase.Text = "Purchase license"
        '
        'tsmiInput
        '
        Me.tsmiInput.AccessibleDescription = "input_key"
        Me.tsmiInput.Name = "tsmiInput"
        Me.tsmiInput.Size = New System.Drawing.Size(171, 22)
        Me.tsmiInput.Text = "Input license key..."
        '
        'tsmiRetrieve
        '
        Me.tsmiRetrieve.AccessibleDescription = "retrieve_key"
        Me.tsmiRetrieve.Name = "tsmiRetrieve"
        Me.tsmiRetrieve.Size = New System.Drawing.Size(171, 22)
        Me.tsmiRetrieve.Text = "Lost license key?"
        '
        'tsddbHelp
        '
        Me.tsddbHelp.AccessibleName = "help_btn"
        Me.tsddbHelp.AutoSize = False
        Me.tsddbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsddbHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiHelp, Me.tsmiNew, Me.tsmiSupport, Me.ToolStripSeparator3, Me.tsmiHome, Me.tsmiCHome, Me.ToolStripSeparator2, Me.tsmiTrans, Me.ToolStripSeparator6, Me.tsmiRecommend, Me.tsmiCheckVersion, Me.ToolStripSeparator4, Me.tsmiHFB, Me.tsmiHTwitter, Me.ToolStripSeparator1, Me.tsmiAbout})
        Me.tsddbHelp.Image = Global.My.Resources.Resources.help
        Me.tsddbHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbHelp.Name = "tsddbHelp"
        Me.tsddbHelp.Size = New System.Drawing.Size(61, 52)
        '
        'tsmiHelp
        '
        Me.tsmiHelp.AccessibleDescription = "online_help"
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.tsmiHelp.Size = New System.Drawing.Size(259, 22)
        Me.tsmiHelp.Text = "Online help"
        '
        'tsmiNew
        '
        Me.tsmiNew.AccessibleDescription = "update_his"
        Me.tsmiNew.Name = "tsmiNew"
        Me.tsmiNew.Size = New System.Drawing.Size(259, 22)
        Me.tsmiNew.Text = "Update history"
        '
        'tsmiSupport
        '
        Me.tsmiSupport.AccessibleDescription = "support"
        Me.tsmiSupport.Name = "tsmiSupport"
        Me.tsmiSupport.Size = New System.Drawing.Size(259, 22)
        Me.tsmiSupport.Text = "Request support"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(256, 6)
        '
        'tsmiHome
        '
        Me.tsmiHome.AccessibleDescription = "prod_home"
        Me.tsmiHome.Name = "tsmiHome"
        Me.tsmiHome.Size = New System.Drawing.Size(259, 22)
        Me.tsmiHome.Text = "Product homepage"
        '
        'tsmiCHome
        '
        Me.tsmiCHome.AccessibleDescription = "comp_home"
        Me.tsmiCHome.Name = "tsmiCHome"
        Me.tsmiCHome.Size = New System.Drawing.Size(259, 22)
        Me.tsmiCHome.Text = "Company homepage"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(256, 6)
        '
        'tsmiTrans
        '
        Me.tsmiTrans.AccessibleDescription = "free_key"
        Me.tsmiTrans.Name = "tsmiTrans"
        Me.tsmiTrans.Size = New System.Drawing.Size(259, 22)
        Me.tsmiTrans.Text = "Get Free License Key via Translation"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(256, 6)
        '
        'tsmiRecommend
        '
        Me.tsmiRecommend.AccessibleDescription = "recommend_menu"
        Me.tsmiRecommend.Name = "tsmiRecommend"
        Me.tsmiRecommend.Size = New System.Drawing.Size(259, 22)
        Me.tsmiRecommend.Text = "Recommend to friends"
        '
        'tsmiCheckVersion
        '
        Me.tsmiCheckVersion.AccessibleDescription = "check_new"
        Me.tsmiCheckVersion.Name = "tsmiCheckVersion"
        Me.tsmiCheckVersion.Size = New System.Drawing.Size(259, 22)
        Me.tsmiCheckVersion.Text = "Check latest version"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(256, 6)
        '
        'tsmiHFB
        '
        Me.tsmiHFB.AccessibleDescription = "facebook_menu"
        Me.tsmiHFB.Name = "tsmiHFB"
        Me.tsmiHFB.Size = New System.Drawing.Size(259, 22)
        Me.tsmiHFB.Text = "Find us on Facebook"
        '
        'tsmiHTwitter
        '
        Me.tsmiHTwitter.AccessibleDescription = "twitter_menu"
        Me.tsmiHTwitter.Name = "tsmiHTwitter"
        Me.tsmiHTwitter.Size = New System.Drawing.Size(259, 22)
        Me.tsmiHTwitter.Text = "Find us on Twitter"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(256, 6)
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(259, 22)
        Me.tsmiAbout.Text = "About 1Tree Pro"
        '
        'tsddbLang
        '
        Me.tsddbLang.AccessibleDescription = ""
        Me.tsddbLang.AccessibleName = "lang_tip"
        Me.tsddbLang.Image = Global.My.Resources.Resources.lang48
        Me.tsddbLang.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsddbLang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbLang.Name = "tsddbLang"
        Me.tsddbLang.Size = New System.Drawing.Size(61, 52)
        Me.tsddbLang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsc
        '
        '
        'tsc.BottomToolStripPanel
        '
        Me.tsc.BottomToolStripPanel.Controls.Add(Me.ss)
        '
        'tsc.ContentPanel
        '
        Me.tsc.ContentPanel.Controls.Add(Me.sc)
        Me.tsc.ContentPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tsc.ContentPanel.Size = New System.Drawing.Size(814, 470)
        Me.tsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsc.Location = New System.Drawing.Point(0, 0)
        Me.tsc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tsc.Name = "tsc"
        Me.tsc.Size = New System.Drawing.Size(814, 554)
        Me.tsc.TabIndex = 14
        '
        'tsc.TopToolStripPanel
        '
        Me.tsc.TopToolStripPanel.Controls.Add(Me.ts)
        '
        'ss
        '
        Me.ss.Dock = System.Windows.Forms.DockStyle.None
        Me.ss.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslHL, Me.tsslSum, Me.tsslLicense})
        Me.ss.Location = New System.Drawing.Point(0, 0)
        Me.ss.Name = "ss"
        Me.ss.Size = New System.Drawing.Size(814, 29)
        Me.ss.TabIndex = 134
        Me.ss.Text = "ss"
        '
        'tsslHL
        '
        Me.tsslHL.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslHL.Name = "tsslHL"
        Me.tsslHL.Size = New System.Drawing.Size(141, 24)
        Me.tsslHL.Text = "Highlighted Node: None"
        '
        'tsslSum
        '
        Me.tsslSum.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslSum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.tsslSum.Name = "tsslSum"
        Me.tsslSum.Size = New System.Drawing.Size(583, 24)
        Me.tsslSum.Spring = True
        Me.tsslSum.Text = "Checked: None."
        '
        'tsslLicense
        '
        Me.tsslLicense.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.tsslLicense.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.tsslLicense.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.tsslLicense.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.tsslLicense.IsLink = True
        Me.tsslLicense.LinkColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.tsslLicense.Name = "tsslLicense"
        Me.tsslLicense.Size = New System.Drawing.Size(75, 24)
        Me.tsslLicense.Text = "1Tree Pro"
        '
        'sc
        '
        Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc.Location = New System.Drawing.Point(0, 0)
        Me.sc.Name = "sc"
        '
        'sc.Panel1
        '
        Me.sc.Panel1.Controls.Add(Me.tv)
        Me.sc.Panel1MinSize = 69
        '
        'sc.Panel2
        '
        Me.sc.Panel2.Controls.Add(Me.lbCRS)
        Me.sc.Panel2MinSize = 69
        Me.sc.Size = New System.Drawing.Size(814, 470)
        Me.sc.SplitterDistance = 415
        Me.sc.SplitterWidth = 2
        Me.sc.TabIndex = 12
        '
        'lbCRS
        '
        Me.lbCRS.ContextMenuStrip = Me.cmsRight
        Me.lbCRS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbCRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lbCRS.FormattingEnabled = True
        Me.lbCRS.ItemHeight = 15
        Me.lbCRS.Items.AddRange(New Object() {"Checked node(s). <Click> (Un)select, <Ctrl+D> remove."})
        Me.lbCRS.Location = New System.Drawing.Point(0, 0)
        Me.lbCRS.Name = "lbCRS"
        Me.lbCRS.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbCRS.Size = New System.Drawing.Size(397, 470)
        Me.lbCRS.TabIndex = 13
        '
        'cmsRight
        '
        Me.cmsRight.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiVFS, Me.tsmiVCU, Me.tsmiRecycle, Me.tsmiDel, Me.tsmiCopy, Me.tsmiMove})
        Me.cmsRight.Name = "cms"
        Me.cmsRight.Size = New System.Drawing.Size(215, 184)
        '
        'tsmiVFS
        '
        Me.tsmiVFS.Name = "tsmiVFS"
        Me.tsmiVFS.Size = New System.Drawing.Size(214, 30)
        Me.tsmiVFS.Text = "380"
        Me.tsmiVFS.Visible = False
        '
        'tsmiVCU
        '
        Me.tsmiVCU.Name = "tsmiVCU"
        Me.tsmiVCU.Size = New System.Drawing.Size(214, 30)
        Me.tsmiVCU.Text = "|sanet.st|blockeduser|"
        Me.tsmiVCU.Visible = False
        '
        'tsmiRecycle
        '
        Me.tsmiRecycle.AccessibleDescription = "recycle_menu"
        Me.tsmiRecycle.Image = Global.My.Resources.Resources.recycle24
        Me.tsmiRecycle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiRecycle.Name = "tsmiRecycle"
        Me.tsmiRecycle.ShortcutKeyDisplayString = "Del"
        Me.tsmiRecycle.Size = New System.Drawing.Size(214, 30)
        Me.tsmiRecycle.Text = "Move to Recycle Bin"
        '
        'tsmiDel
        '
        Me.tsmiDel.AccessibleDescription = "del"
        Me.tsmiDel.Image = Global.My.Resources.Resources.delete24
        Me.tsmiDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiDel.Name = "tsmiDel"
        Me.tsmiDel.ShortcutKeyDisplayString = "Shift+Del"
        Me.tsmiDel.Size = New System.Drawing.Size(214, 30)
        Me.tsmiDel.Text = "Delete"
        '
        'tsmiCopy
        '
        Me.tsmiCopy.AccessibleDescription = "copy_folder"
        Me.tsmiCopy.Image = Global.My.Resources.Resources.copy24
        Me.tsmiCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiCopy.Name = "tsmiCopy"
        Me.tsmiCopy.ShortcutKeyDisplayString = "Ctrl+C"
        Me.tsmiCopy.Size = New System.Drawing.Size(214, 30)
        Me.tsmiCopy.Text = "Copy to folder…"
        '
        'tsmiMove
        '
        Me.tsmiMove.AccessibleDescription = "move_folder"
        Me.tsmiMove.Image = Global.My.Resources.Resources.move24
        Me.tsmiMove.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiMove.Name = "tsmiMove"
        Me.tsmiMove.ShortcutKeyDisplayString = "Ctrl+M"
        Me.tsmiMove.Size = New System.Drawing.Size(214, 30)
        Me.tsmiMove.Text = "Move to folder…"
        '
        'lProgress
        '
        Me.lProgress.AutoSize = True
        Me.lProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lProgress.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lProgress.ForeColor = System.Drawing.Color.Yellow
        Me.lProgress.Location = New System.Drawing.Point(237, 302)
        Me.lProgress.Name = "lProgress"
        Me.lProgress.Size = New System.Drawing.Size(292, 39)
        Me.lProgress.TabIndex = 132
        Me.lProgress.Text = "Testing, please wait..."
        Me.lProgress.Visible = False
        '
        'tBg
        '
        Me.tBg.Enabled = True
        Me.tBg.Interval = 1000
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(814, 554)
        Me.Controls.Add(Me.lProgress)
        Me.Controls.Add(Me.tsc)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "1Tree Pro"
        Me.cmsLeft.ResumeLayout(False)
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.tsc.BottomToolStripPanel.ResumeLayout(False)
        Me.tsc.BottomToolStripPanel.PerformLayout()
        Me.tsc.ContentPanel.ResumeLayout(False)
        Me.tsc.TopToolStripPanel.ResumeLayout(False)
        Me.tsc.TopToolStripPanel.PerformLayout()
        Me.tsc.ResumeLayout(False)
        Me.tsc.PerformLayout()
        Me.ss.ResumeLayout(False)
        Me.ss.PerformLayout()
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel2.ResumeLayout(False)
        Me.sc.ResumeLayout(False)
        Me.cmsRight.ResumeLayout(False)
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
    Friend WithEvents cmsLeft As System.Windows.Forms.ContextMenuStrip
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
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiCHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents sc As System.Windows.Forms.SplitContainer
    Friend WithEvents ss As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslHL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbCRS As System.Windows.Forms.ListBox
    Friend WithEvents tsslSum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmsRight As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRecycle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsslLicense As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsddbLang As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTrans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tBg As System.Windows.Forms.Timer
    Friend WithEvents tsmiVCU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiVFS As System.Windows.Forms.ToolStripMenuItem
End Class
