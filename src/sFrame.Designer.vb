Partial Class sFrame
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sFrame))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.HeadMenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuNewAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuHideSFrame = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuAccBoxGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccBoxAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuAccBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuPublic = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccBank = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccBankAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccBankManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuAccTypeInC = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeInCAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeInCManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeOutC = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeOutCAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeOutCManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuAccTypeHandler = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeHandlerAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeHandlerManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypepayType = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypepayTypeAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypepayTypeManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeVoucher = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeVoucherAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccTypeVoucherManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuClientAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuClientManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccAccManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccAccRowManage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuUserPassLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuSafe = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuSafeMyData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuSafeAutoSafe = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeadMenuSafeBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpMenuHelpLocal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpMenuHelpOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpMenuHomePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAd = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MdiTools = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MdiPageBox = New System.Windows.Forms.PictureBox()
        Me.ToolNewAccAcc = New System.Windows.Forms.ToolStripButton()
        Me.ToolUserManage = New System.Windows.Forms.ToolStripButton()
        Me.ToolAccAccManage = New System.Windows.Forms.ToolStripButton()
        Me.ToolAccAccRowManage = New System.Windows.Forms.ToolStripButton()
        Me.ToolUserPassLog = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HeadMenuHideLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuUserChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccBoxClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccCourseGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccCourseAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuAccCourse = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuManageConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuSafeDataSafe = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMenuSafeLoginPwd = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuSoftWelcome = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuOnlineUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusEdition = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripStatusEditionStandard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusEditionBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusDB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusUserInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusAutoSafe = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusWaring = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.MdiTools.SuspendLayout()
        CType(Me.MdiPageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuFile, Me.HeadMenuAccBoxGroup, Me.HeadMenuPublic, Me.HeadMenuClient, Me.HeadMenuManage, Me.HeadMenuSafe, Me.ViewMenu, Me.WindowsMenu, Me.HeadMenuLanguage, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(828, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'HeadMenuFile
        '
        Me.HeadMenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuNewAccount, Me.ToolStripMenuItem10, Me.HeadMenuHideLock, Me.HeadMenuHideSFrame, Me.HeadMenuUserChange, Me.ToolStripSeparator5, Me.HeadMenuExit})
        Me.HeadMenuFile.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.HeadMenuFile.Name = "HeadMenuFile"
        Me.HeadMenuFile.Size = New System.Drawing.Size(59, 20)
        Me.HeadMenuFile.Text = "文件(&F)"
        '
        'HeadMenuNewAccount
        '
        Me.HeadMenuNewAccount.Name = "HeadMenuNewAccount"
        Me.HeadMenuNewAccount.ShortcutKeyDisplayString = "(Alt+N)"
        Me.HeadMenuNewAccount.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.HeadMenuNewAccount.Size = New System.Drawing.Size(165, 22)
        Me.HeadMenuNewAccount.Text = "新增账务"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(162, 6)
        '
        'HeadMenuHideSFrame
        '
        Me.HeadMenuHideSFrame.Name = "HeadMenuHideSFrame"
        Me.HeadMenuHideSFrame.Size = New System.Drawing.Size(165, 22)
        Me.HeadMenuHideSFrame.Text = "最小化到托盘"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(162, 6)
        '
        'HeadMenuAccBoxGroup
        '
        Me.HeadMenuAccBoxGroup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccBoxAdd, Me.ToolStripMenuItem1, Me.HeadMenuAccBox, Me.ToolStripMenuItem15, Me.HeadMenuAccBoxClear})
        Me.HeadMenuAccBoxGroup.Name = "HeadMenuAccBoxGroup"
        Me.HeadMenuAccBoxGroup.Size = New System.Drawing.Size(59, 20)
        Me.HeadMenuAccBoxGroup.Text = "账套(&T)"
        '
        'HeadMenuAccBoxAdd
        '
        Me.HeadMenuAccBoxAdd.Name = "HeadMenuAccBoxAdd"
        Me.HeadMenuAccBoxAdd.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccBoxAdd.Text = "新建"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(91, 6)
        '
        'HeadMenuAccBox
        '
        Me.HeadMenuAccBox.Name = "HeadMenuAccBox"
        Me.HeadMenuAccBox.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccBox.Text = "管理"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(91, 6)
        '
        'HeadMenuPublic
        '
        Me.HeadMenuPublic.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccCourseGroup, Me.HeadMenuAccBank, Me.ToolStripMenuItem4, Me.HeadMenuAccTypeInC, Me.HeadMenuAccTypeOutC, Me.ToolStripMenuItem6, Me.HeadMenuAccTypeHandler, Me.HeadMenuAccTypepayType, Me.HeadMenuAccTypeVoucher})
        Me.HeadMenuPublic.Name = "HeadMenuPublic"
        Me.HeadMenuPublic.Size = New System.Drawing.Size(59, 20)
        Me.HeadMenuPublic.Text = "通用(&P)"
        '
        'HeadMenuAccBank
        '
        Me.HeadMenuAccBank.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccBankAdd, Me.HeadMenuAccBankManage})
        Me.HeadMenuAccBank.Name = "HeadMenuAccBank"
        Me.HeadMenuAccBank.Size = New System.Drawing.Size(130, 22)
        Me.HeadMenuAccBank.Text = "收支账户"
        '
        'HeadMenuAccBankAdd
        '
        Me.HeadMenuAccBankAdd.Name = "HeadMenuAccBankAdd"
        Me.HeadMenuAccBankAdd.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccBankAdd.Text = "新增"
        '
        'HeadMenuAccBankManage
        '
        Me.HeadMenuAccBankManage.Name = "HeadMenuAccBankManage"
        Me.HeadMenuAccBankManage.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccBankManage.Text = "管理"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(127, 6)
        '
        'HeadMenuAccTypeInC
        '
        Me.HeadMenuAccTypeInC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccTypeInCAdd, Me.HeadMenuAccTypeInCManage})
        Me.HeadMenuAccTypeInC.Name = "HeadMenuAccTypeInC"
        Me.HeadMenuAccTypeInC.Size = New System.Drawing.Size(130, 22)
        Me.HeadMenuAccTypeInC.Text = "收入科目"
        '
        'HeadMenuAccTypeInCAdd
        '
        Me.HeadMenuAccTypeInCAdd.Name = "HeadMenuAccTypeInCAdd"
        Me.HeadMenuAccTypeInCAdd.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypeInCAdd.Text = "新增"
        '
        'HeadMenuAccTypeInCManage
        '
        Me.HeadMenuAccTypeInCManage.Name = "HeadMenuAccTypeInCManage"
        Me.HeadMenuAccTypeInCManage.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypeInCManage.Text = "管理"
        '
        'HeadMenuAccTypeOutC
        '
        Me.HeadMenuAccTypeOutC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccTypeOutCAdd, Me.HeadMenuAccTypeOutCManage})
        Me.HeadMenuAccTypeOutC.Name = "HeadMenuAccTypeOutC"
        Me.HeadMenuAccTypeOutC.Size = New System.Drawing.Size(130, 22)
        Me.HeadMenuAccTypeOutC.Text = "支出科目"
        '
        'HeadMenuAccTypeOutCAdd
        '
        Me.HeadMenuAccTypeOutCAdd.Name = "HeadMenuAccTypeOutCAdd"
        Me.HeadMenuAccTypeOutCAdd.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypeOutCAdd.Text = "新增"
        '
        'HeadMenuAccTypeOutCManage
        '
        Me.HeadMenuAccTypeOutCManage.Name = "HeadMenuAccTypeOutCManage"
        Me.HeadMenuAccTypeOutCManage.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypeOutCManage.Text = "管理"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(127, 6)
        '
        'HeadMenuAccTypeHandler
        '
        Me.HeadMenuAccTypeHandler.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccTypeHandlerAdd, Me.HeadMenuAccTypeHandlerManage})
        Me.HeadMenuAccTypeHandler.Name = "HeadMenuAccTypeHandler"
        Me.HeadMenuAccTypeHandler.Size = New System.Drawing.Size(130, 22)
        Me.HeadMenuAccTypeHandler.Text = "经手人"
        '
        'HeadMenuAccTypeHandlerAdd
        '
        Me.HeadMenuAccTypeHandlerAdd.Name = "HeadMenuAccTypeHandlerAdd"
        Me.HeadMenuAccTypeHandlerAdd.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypeHandlerAdd.Text = "新增"
        '
        'HeadMenuAccTypeHandlerManage
        '
        Me.HeadMenuAccTypeHandlerManage.Name = "HeadMenuAccTypeHandlerManage"
        Me.HeadMenuAccTypeHandlerManage.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypeHandlerManage.Text = "管理"
        '
        'HeadMenuAccTypepayType
        '
        Me.HeadMenuAccTypepayType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccTypepayTypeAdd, Me.HeadMenuAccTypepayTypeManage})
        Me.HeadMenuAccTypepayType.Name = "HeadMenuAccTypepayType"
        Me.HeadMenuAccTypepayType.Size = New System.Drawing.Size(130, 22)
        Me.HeadMenuAccTypepayType.Text = "支付方式"
        '
        'HeadMenuAccTypepayTypeAdd
        '
        Me.HeadMenuAccTypepayTypeAdd.Name = "HeadMenuAccTypepayTypeAdd"
        Me.HeadMenuAccTypepayTypeAdd.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypepayTypeAdd.Text = "新增"
        '
        'HeadMenuAccTypepayTypeManage
        '
        Me.HeadMenuAccTypepayTypeManage.Name = "HeadMenuAccTypepayTypeManage"
        Me.HeadMenuAccTypepayTypeManage.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypepayTypeManage.Text = "管理"
        '
        'HeadMenuAccTypeVoucher
        '
        Me.HeadMenuAccTypeVoucher.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccTypeVoucherAdd, Me.HeadMenuAccTypeVoucherManage})
        Me.HeadMenuAccTypeVoucher.Name = "HeadMenuAccTypeVoucher"
        Me.HeadMenuAccTypeVoucher.Size = New System.Drawing.Size(130, 22)
        Me.HeadMenuAccTypeVoucher.Text = "凭证"
        '
        'HeadMenuAccTypeVoucherAdd
        '
        Me.HeadMenuAccTypeVoucherAdd.Name = "HeadMenuAccTypeVoucherAdd"
        Me.HeadMenuAccTypeVoucherAdd.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypeVoucherAdd.Text = "新增"
        '
        'HeadMenuAccTypeVoucherManage
        '
        Me.HeadMenuAccTypeVoucherManage.Name = "HeadMenuAccTypeVoucherManage"
        Me.HeadMenuAccTypeVoucherManage.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccTypeVoucherManage.Text = "管理"
        '
        'HeadMenuClient
        '
        Me.HeadMenuClient.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuClientAdd, Me.ToolStripMenuItem2, Me.HeadMenuClientManage})
        Me.HeadMenuClient.Name = "HeadMenuClient"
        Me.HeadMenuClient.Size = New System.Drawing.Size(59, 20)
        Me.HeadMenuClient.Text = "客户(&C)"
        '
        'HeadMenuClientAdd
        '
        Me.HeadMenuClientAdd.Name = "HeadMenuClientAdd"
        Me.HeadMenuClientAdd.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuClientAdd.Text = "新增"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(91, 6)
        '
        'HeadMenuClientManage
        '
        Me.HeadMenuClientManage.Name = "HeadMenuClientManage"
        Me.HeadMenuClientManage.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuClientManage.Text = "管理"
        '
        'HeadMenuManage
        '
        Me.HeadMenuManage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccAccManage, Me.HeadMenuAccAccRowManage, Me.ToolStripMenuItem5, Me.HeadMenuSummary, Me.HeadMenuUserPassLog, Me.ToolStripMenuItem9, Me.HeadMenuManageConfig})
        Me.HeadMenuManage.Name = "HeadMenuManage"
        Me.HeadMenuManage.Size = New System.Drawing.Size(59, 20)
        Me.HeadMenuManage.Text = "管理(&M)"
        '
        'HeadMenuAccAccManage
        '
        Me.HeadMenuAccAccManage.Name = "HeadMenuAccAccManage"
        Me.HeadMenuAccAccManage.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuAccAccManage.Text = "账务管理"
        '
        'HeadMenuAccAccRowManage
        '
        Me.HeadMenuAccAccRowManage.Name = "HeadMenuAccAccRowManage"
        Me.HeadMenuAccAccRowManage.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuAccAccRowManage.Text = "账务明细"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(115, 6)
        '
        'HeadMenuSummary
        '
        Me.HeadMenuSummary.Name = "HeadMenuSummary"
        Me.HeadMenuSummary.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuSummary.Text = "摘要统计"
        '
        'HeadMenuUserPassLog
        '
        Me.HeadMenuUserPassLog.Name = "HeadMenuUserPassLog"
        Me.HeadMenuUserPassLog.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuUserPassLog.Text = "日志"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(115, 6)
        '
        'HeadMenuSafe
        '
        Me.HeadMenuSafe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuSafeDataSafe, Me.ToolStripMenuItem8, Me.HeadMenuSafeLoginPwd, Me.HeadMenuSafeMyData, Me.ToolStripMenuItem11, Me.HeadMenuSafeAutoSafe, Me.ToolStripMenuItem14, Me.HeadMenuSafeBackup})
        Me.HeadMenuSafe.Name = "HeadMenuSafe"
        Me.HeadMenuSafe.Size = New System.Drawing.Size(59, 20)
        Me.HeadMenuSafe.Text = "安全(&S)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(115, 6)
        '
        'HeadMenuSafeMyData
        '
        Me.HeadMenuSafeMyData.Name = "HeadMenuSafeMyData"
        Me.HeadMenuSafeMyData.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuSafeMyData.Text = "我的资料"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(115, 6)
        '
        'HeadMenuSafeAutoSafe
        '
        Me.HeadMenuSafeAutoSafe.Name = "HeadMenuSafeAutoSafe"
        Me.HeadMenuSafeAutoSafe.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuSafeAutoSafe.Text = "自动安全"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(115, 6)
        '
        'HeadMenuSafeBackup
        '
        Me.HeadMenuSafeBackup.Name = "HeadMenuSafeBackup"
        Me.HeadMenuSafeBackup.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuSafeBackup.Text = "备份管理"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(59, 20)
        Me.ViewMenu.Text = "视图(&V)"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.ToolBarToolStripMenuItem.Text = "工具栏(&T)"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.StatusBarToolStripMenuItem.Text = "状态栏(&S)"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem, Me.ToolStripMenuItem3, Me.CloseAllToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(59, 20)
        Me.WindowsMenu.Text = "窗口(&W)"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CascadeToolStripMenuItem.Text = "层叠(&C)"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.TileVerticalToolStripMenuItem.Text = "垂直平铺(&V)"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "水平平铺(&H)"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "排列图标(&A)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(133, 6)
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CloseAllToolStripMenuItem.Text = "全部关闭(&L)"
        '
        'HeadMenuLanguage
        '
        Me.HeadMenuLanguage.Name = "HeadMenuLanguage"
        Me.HeadMenuLanguage.Size = New System.Drawing.Size(59, 20)
        Me.HeadMenuLanguage.Text = "语言(&L)"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenuSoftWelcome, Me.ToolStripMenuItem12, Me.HelpMenuHelpLocal, Me.ToolStripMenuItem13, Me.HelpMenuHelpOnline, Me.HelpMenuOnlineUpdate, Me.ToolStripSeparator8, Me.HelpMenuHomePage, Me.HelpMenuComment, Me.ToolStripMenuItem7, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(59, 20)
        Me.HelpMenu.Text = "帮助(&H)"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(133, 6)
        '
        'HelpMenuHelpLocal
        '
        Me.HelpMenuHelpLocal.Name = "HelpMenuHelpLocal"
        Me.HelpMenuHelpLocal.Size = New System.Drawing.Size(136, 22)
        Me.HelpMenuHelpLocal.Text = "本地帮助"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(133, 6)
        '
        'HelpMenuHelpOnline
        '
        Me.HelpMenuHelpOnline.Name = "HelpMenuHelpOnline"
        Me.HelpMenuHelpOnline.Size = New System.Drawing.Size(136, 22)
        Me.HelpMenuHelpOnline.Text = "在线帮助"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(133, 6)
        '
        'HelpMenuHomePage
        '
        Me.HelpMenuHomePage.Name = "HelpMenuHomePage"
        Me.HelpMenuHomePage.Size = New System.Drawing.Size(136, 22)
        Me.HelpMenuHomePage.Text = "软件主页"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(133, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AboutToolStripMenuItem.Text = "关于(&A) ..."
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusEdition, Me.ToolStripStatusLabel4, Me.ToolStripStatusDB, Me.ToolStripStatusLabel1, Me.ToolStripStatusUserInfo, Me.ToolStripStatusLabel3, Me.ToolStripStatusAutoSafe, Me.ToolStripStatusLabel5, Me.ToolStripStatusWaring, Me.ToolStripStatusAd})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 490)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(828, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel4.Text = " "
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel1.Text = " "
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel3.Text = " "
        '
        'ToolStripStatusAd
        '
        Me.ToolStripStatusAd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripStatusAd.IsLink = True
        Me.ToolStripStatusAd.Name = "ToolStripStatusAd"
        Me.ToolStripStatusAd.Size = New System.Drawing.Size(499, 17)
        Me.ToolStripStatusAd.Spring = True
        Me.ToolStripStatusAd.Text = "Ad"
        Me.ToolStripStatusAd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripStatusAd.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'MdiTools
        '
        Me.MdiTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolNewAccAcc, Me.ToolUserManage, Me.ToolStripSeparator1, Me.ToolAccAccManage, Me.ToolAccAccRowManage, Me.ToolUserPassLog, Me.ToolStripSeparator2, Me.PrintToolStripButton})
        Me.MdiTools.Location = New System.Drawing.Point(0, 24)
        Me.MdiTools.Name = "MdiTools"
        Me.MdiTools.Size = New System.Drawing.Size(828, 25)
        Me.MdiTools.TabIndex = 16
        Me.MdiTools.Text = "ToolStrip"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel5.Text = " "
        '
        'MdiPageBox
        '
        Me.MdiPageBox.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MdiPageBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.MdiPageBox.Location = New System.Drawing.Point(0, 49)
        Me.MdiPageBox.Name = "MdiPageBox"
        Me.MdiPageBox.Size = New System.Drawing.Size(828, 24)
        Me.MdiPageBox.TabIndex = 17
        Me.MdiPageBox.TabStop = False
        '
        'ToolNewAccAcc
        '
        Me.ToolNewAccAcc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNewAccAcc.Image = CType(resources.GetObject("ToolNewAccAcc.Image"), System.Drawing.Image)
        Me.ToolNewAccAcc.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolNewAccAcc.Name = "ToolNewAccAcc"
        Me.ToolNewAccAcc.Size = New System.Drawing.Size(23, 22)
        Me.ToolNewAccAcc.Text = "新增账务"
        '
        'ToolUserManage
        '
        Me.ToolUserManage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolUserManage.Image = My.Resources.Resources.msn_green
        Me.ToolUserManage.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolUserManage.Name = "ToolUserManage"
        Me.ToolUserManage.Size = New System.Drawing.Size(23, 22)
        Me.ToolUserManage.Text = "客户管理"
        '
        'ToolAccAccManage
        '
        Me.ToolAccAccManage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAccAccManage.Image = CType(resources.GetObject("ToolAccAccManage.Image"), System.Drawing.Image)
        Me.ToolAccAccManage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAccAccManage.Name = "ToolAccAccManage"
        Me.ToolAccAccManage.Size = New System.Drawing.Size(23, 22)
        Me.ToolAccAccManage.Text = "账务管理"
        '
        'ToolAccAccRowManage
        '
        Me.ToolAccAccRowManage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAccAccRowManage.Image = CType(resources.GetObject("ToolAccAccRowManage.Image"), System.Drawing.Image)
        Me.ToolAccAccRowManage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAccAccRowManage.Name = "ToolAccAccRowManage"
        Me.ToolAccAccRowManage.Size = New System.Drawing.Size(23, 22)
        Me.ToolAccAccRowManage.Text = "账务明细"
        '
        'ToolUserPassLog
        '
        Me.ToolUserPassLog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolUserPassLog.Image = CType(resources.GetObject("ToolUserPassLog.Image"), System.Drawing.Image)
        Me.ToolUserPassLog.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolUserPassLog.Name = "ToolUserPassLog"
        Me.ToolUserPassLog.Size = New System.Drawing.Size(23, 22)
        Me.ToolUserPassLog.Text = "管理日志"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "打印窗体"
        '
        'HeadMenuHideLock
        '
        Me.HeadMenuHideLock.Image = My.Resources.Resources.icon_lock16
        Me.HeadMenuHideLock.Name = "HeadMenuHideLock"
        Me.HeadMenuHideLock.ShortcutKeyDisplayString = "(Alt+L)"
        Me.HeadMenuHideLock.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.HeadMenuHideLock.Size = New System.Drawing.Size(165, 22)
        Me.HeadMenuHideLock.Text = "锁定"
        '
        'HeadMenuUserChange
        '
        Me.HeadMenuUserChange.Image = My.Resources.Resources.qUser
        Me.HeadMenuUserChange.Name = "HeadMenuUserChange"
        Me.HeadMenuUserChange.Size = New System.Drawing.Size(165, 22)
        Me.HeadMenuUserChange.Text = "切换帐号"
        '
        'HeadMenuExit
        '
        Me.HeadMenuExit.Image = My.Resources.Resources.close2
        Me.HeadMenuExit.Name = "HeadMenuExit"
        Me.HeadMenuExit.Size = New System.Drawing.Size(165, 22)
        Me.HeadMenuExit.Text = "退出(&X)"
        '
        'HeadMenuAccBoxClear
        '
        Me.HeadMenuAccBoxClear.Image = My.Resources.Resources.cancel
        Me.HeadMenuAccBoxClear.Name = "HeadMenuAccBoxClear"
        Me.HeadMenuAccBoxClear.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccBoxClear.Text = "清理"
        '
        'HeadMenuAccCourseGroup
        '
        Me.HeadMenuAccCourseGroup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeadMenuAccCourseAdd, Me.HeadMenuAccCourse})
        Me.HeadMenuAccCourseGroup.Image = My.Resources.Resources.Chooser
        Me.HeadMenuAccCourseGroup.Name = "HeadMenuAccCourseGroup"
        Me.HeadMenuAccCourseGroup.Size = New System.Drawing.Size(130, 22)
        Me.HeadMenuAccCourseGroup.Text = "项目(&树形)"
        '
        'HeadMenuAccCourseAdd
        '
        Me.HeadMenuAccCourseAdd.Name = "HeadMenuAccCourseAdd"
        Me.HeadMenuAccCourseAdd.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccCourseAdd.Text = "新增"
        '
        'HeadMenuAccCourse
        '
        Me.HeadMenuAccCourse.Name = "HeadMenuAccCourse"
        Me.HeadMenuAccCourse.Size = New System.Drawing.Size(94, 22)
        Me.HeadMenuAccCourse.Text = "管理"
        '
        'HeadMenuManageConfig
        '
        Me.HeadMenuManageConfig.Image = My.Resources.Resources.tool_icon2
        Me.HeadMenuManageConfig.Name = "HeadMenuManageConfig"
        Me.HeadMenuManageConfig.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuManageConfig.Text = "用户设置"
        '
        'HeadMenuSafeDataSafe
        '
        Me.HeadMenuSafeDataSafe.Image = CType(resources.GetObject("HeadMenuSafeDataSafe.Image"), System.Drawing.Image)
        Me.HeadMenuSafeDataSafe.Name = "HeadMenuSafeDataSafe"
        Me.HeadMenuSafeDataSafe.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuSafeDataSafe.Text = "数据安全"
        '
        'HeadMenuSafeLoginPwd
        '
        Me.HeadMenuSafeLoginPwd.Image = My.Resources.Resources.icon_lock16
        Me.HeadMenuSafeLoginPwd.Name = "HeadMenuSafeLoginPwd"
        Me.HeadMenuSafeLoginPwd.Size = New System.Drawing.Size(118, 22)
        Me.HeadMenuSafeLoginPwd.Text = "登录密码"
        '
        'HelpMenuSoftWelcome
        '
        Me.HelpMenuSoftWelcome.Image = My.Resources.Resources.tag32
        Me.HelpMenuSoftWelcome.Name = "HelpMenuSoftWelcome"
        Me.HelpMenuSoftWelcome.Size = New System.Drawing.Size(136, 22)
        Me.HelpMenuSoftWelcome.Text = "欢迎页"
        '
        'HelpMenuOnlineUpdate
        '
        Me.HelpMenuOnlineUpdate.Image = My.Resources.Resources.update_16
        Me.HelpMenuOnlineUpdate.Name = "HelpMenuOnlineUpdate"
        Me.HelpMenuOnlineUpdate.Size = New System.Drawing.Size(136, 22)
        Me.HelpMenuOnlineUpdate.Text = "检查更新"
        '
        'HelpMenuComment
        '
        Me.HelpMenuComment.Image = My.Resources.Resources.tb_txl
        Me.HelpMenuComment.Name = "HelpMenuComment"
        Me.HelpMenuComment.Size = New System.Drawing.Size(136, 22)
        Me.HelpMenuComment.Text = "意见反馈"
        '
        'ToolStripStatusEdition
        '
        Me.ToolStripStatusEdition.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusEditionStandard, Me.ToolStripStatusEditionBasic})
        Me.ToolStripStatusEdition.Image = My.Resources.Resources.tb_public_platform_16
        Me.ToolStripStatusEdition.Name = "ToolStripStatusEdition"
        Me.ToolStripStatusEdition.Size = New System.Drawing.Size(70, 20)
        Me.ToolStripStatusEdition.Text = "标准版"
        '
        'ToolStripStatusEditionStandard
        '
        Me.ToolStripStatusEditionStandard.Name = "ToolStripStatusEditionStandard"
        Me.ToolStripStatusEditionStandard.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripStatusEditionStandard.Text = "标准版"
        Me.ToolStripStatusEditionStandard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusEditionBasic
        '
        Me.ToolStripStatusEditionBasic.Name = "ToolStripStatusEditionBasic"
        Me.ToolStripStatusEditionBasic.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripStatusEditionBasic.Text = "基础版"
        Me.ToolStripStatusEditionBasic.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusDB
        '
        Me.ToolStripStatusDB.Image = My.Resources.Resources.space_icon
        Me.ToolStripStatusDB.Name = "ToolStripStatusDB"
        Me.ToolStripStatusDB.Size = New System.Drawing.Size(57, 17)
        Me.ToolStripStatusDB.Text = "Server"
        '
        'ToolStripStatusUserInfo
        '
        Me.ToolStripStatusUserInfo.Image = My.Resources.Resources.msn_green
        Me.ToolStripStatusUserInfo.Name = "ToolStripStatusUserInfo"
        Me.ToolStripStatusUserInfo.Size = New System.Drawing.Size(45, 17)
        Me.ToolStripStatusUserInfo.Text = "User"
        '
        'ToolStripStatusAutoSafe
        '
        Me.ToolStripStatusAutoSafe.Image = My.Resources.Resources.icon_lock16
        Me.ToolStripStatusAutoSafe.Name = "ToolStripStatusAutoSafe"
        Me.ToolStripStatusAutoSafe.Size = New System.Drawing.Size(51, 17)
        Me.ToolStripStatusAutoSafe.Text = "0/600"
        '
        'ToolStripStatusWaring
        '
        Me.ToolStripStatusWaring.Image = My.Resources.Resources.eurro16
        Me.ToolStripStatusWaring.Name = "ToolStripStatusWaring"
        Me.ToolStripStatusWaring.Size = New System.Drawing.Size(16, 17)
        '
        'sFrame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(828, 512)
        Me.Controls.Add(Me.MdiPageBox)
        Me.Controls.Add(Me.MdiTools)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "sFrame"
        Me.Tag = "sFrame"
        Me.Text = "聚富日记账"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MdiTools.ResumeLayout(False)
        Me.MdiTools.PerformLayout()
        CType(Me.MdiPageBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
