Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tpCreateMain = New System.Windows.Forms.TabPage
        Me.tabCreate = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBoxWF62 = New System.Windows.Forms.CheckBox
        Me.CheckBoxET62 = New System.Windows.Forms.CheckBox
        Me.CheckBoxWWA = New System.Windows.Forms.CheckBox
        Me.createIpRadioManual = New System.Windows.Forms.RadioButton
        Me.createIpRadioAuto = New System.Windows.Forms.RadioButton
        Me.lvIpList = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cboCom = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnCreate = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtRemoteIP = New System.Windows.Forms.TextBox
        Me.btnSaveList = New System.Windows.Forms.Button
        Me.CheckBoxWF60 = New System.Windows.Forms.CheckBox
        Me.btnLoadList = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckBoxET60 = New System.Windows.Forms.CheckBox
        Me.btnDelAll = New System.Windows.Forms.Button
        Me.ButtonRescan = New System.Windows.Forms.Button
        Me.btnDelOne = New System.Windows.Forms.Button
        Me.ComboIp = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.txtRemotePort = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbUdp = New System.Windows.Forms.RadioButton
        Me.txtLocalPort = New System.Windows.Forms.TextBox
        Me.rbClient = New System.Windows.Forms.RadioButton
        Me.chkLocalPort = New System.Windows.Forms.CheckBox
        Me.chkBaudEmulation = New System.Windows.Forms.CheckBox
        Me.chkVsp = New System.Windows.Forms.CheckBox
        Me.rbServer = New System.Windows.Forms.RadioButton
        Me.lblUdpInfo = New System.Windows.Forms.Label
        Me.lblServerInfo = New System.Windows.Forms.Label
        Me.txtProxyPwd = New System.Windows.Forms.TextBox
        Me.txtReqPwd = New System.Windows.Forms.TextBox
        Me.txtProxyAddr = New System.Windows.Forms.TextBox
        Me.chkReqPwd = New System.Windows.Forms.CheckBox
        Me.cboProxyType = New System.Windows.Forms.ComboBox
        Me.chkProxyRedirect = New System.Windows.Forms.CheckBox
        Me.txtProxyUser = New System.Windows.Forms.TextBox
        Me.txtProxyPort = New System.Windows.Forms.TextBox
        Me.chkEnProxyAu = New System.Windows.Forms.CheckBox
        Me.chkEnEnc = New System.Windows.Forms.CheckBox
        Me.chkProxy = New System.Windows.Forms.CheckBox
        Me.cboCd0 = New System.Windows.Forms.ComboBox
        Me.cboDsr0 = New System.Windows.Forms.ComboBox
        Me.cboCts0 = New System.Windows.Forms.ComboBox
        Me.cboCd1 = New System.Windows.Forms.ComboBox
        Me.cboDsr1 = New System.Windows.Forms.ComboBox
        Me.cboCts1 = New System.Windows.Forms.ComboBox
        Me.cboCts2 = New System.Windows.Forms.ComboBox
        Me.cboCd2 = New System.Windows.Forms.ComboBox
        Me.cboDsr2 = New System.Windows.Forms.ComboBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.pnKa = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.numNoAct = New System.Windows.Forms.NumericUpDown
        Me.chkNoAct = New System.Windows.Forms.CheckBox
        Me.lblKaIf = New System.Windows.Forms.Label
        Me.lblKaIfSec = New System.Windows.Forms.Label
        Me.lblKaSec = New System.Windows.Forms.Label
        Me.numRep = New System.Windows.Forms.NumericUpDown
        Me.numKa = New System.Windows.Forms.NumericUpDown
        Me.chkKa = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.rbRaw = New System.Windows.Forms.RadioButton
        Me.rbTelnet = New System.Windows.Forms.RadioButton
        Me.pnRaw = New System.Windows.Forms.Panel
        Me.cboWrite = New System.Windows.Forms.ComboBox
        Me.cboRead = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.pnTelnet = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.numSend = New System.Windows.Forms.NumericUpDown
        Me.chkSend = New System.Windows.Forms.CheckBox
        Me.chkAllow = New System.Windows.Forms.CheckBox
        Me.chkNotify = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboStopBit = New System.Windows.Forms.ComboBox
        Me.cboParity = New System.Windows.Forms.ComboBox
        Me.cboFlow = New System.Windows.Forms.ComboBox
        Me.lblStopBit = New System.Windows.Forms.Label
        Me.lblParity = New System.Windows.Forms.Label
        Me.lblFlow = New System.Windows.Forms.Label
        Me.cboDataBit = New System.Windows.Forms.ComboBox
        Me.lblDataBit = New System.Windows.Forms.Label
        Me.cboBaud = New System.Windows.Forms.ComboBox
        Me.lblBaud = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkNagle = New System.Windows.Forms.CheckBox
        Me.chkConn = New System.Windows.Forms.CheckBox
        Me.pnServer = New System.Windows.Forms.Panel
        Me.txtMaxConn = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.pnClient = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtRecon = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnUdp = New System.Windows.Forms.Panel
        Me.lblConUnit = New System.Windows.Forms.Label
        Me.txtUdpCon = New System.Windows.Forms.TextBox
        Me.cboUdpCon = New System.Windows.Forms.ComboBox
        Me.txtCreate = New System.Windows.Forms.TextBox
        Me.tpEditMain = New System.Windows.Forms.TabPage
        Me.tabEdit = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.gbEdConnType = New System.Windows.Forms.GroupBox
        Me.CheckBoxEditWF62 = New System.Windows.Forms.CheckBox
        Me.CheckBoxEditET62 = New System.Windows.Forms.CheckBox
        Me.CheckBoxEditWWA = New System.Windows.Forms.CheckBox
        Me.editIpRadioManual = New System.Windows.Forms.RadioButton
        Me.editIpRadioAuto = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.CheckBoxEditWF60 = New System.Windows.Forms.CheckBox
        Me.CheckBoxEditET60 = New System.Windows.Forms.CheckBox
        Me.ButtonEditRescan = New System.Windows.Forms.Button
        Me.ComboEditIp = New System.Windows.Forms.ComboBox
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnAdd2 = New System.Windows.Forms.Button
        Me.txtRemoteIp2 = New System.Windows.Forms.TextBox
        Me.btnSaveList2 = New System.Windows.Forms.Button
        Me.cboCom2 = New System.Windows.Forms.ComboBox
        Me.btnLoadList2 = New System.Windows.Forms.Button
        Me.txtRemotePort2 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.btnDelAll2 = New System.Windows.Forms.Button
        Me.btnDelOne2 = New System.Windows.Forms.Button
        Me.lblRemoteIp2 = New System.Windows.Forms.Label
        Me.lvIpList2 = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lblUdpInfo2 = New System.Windows.Forms.Label
        Me.chkReqPwd2 = New System.Windows.Forms.CheckBox
        Me.chkProxyRedirect2 = New System.Windows.Forms.CheckBox
        Me.txtProxyPwd2 = New System.Windows.Forms.TextBox
        Me.txtProxyUser2 = New System.Windows.Forms.TextBox
        Me.cboCd02 = New System.Windows.Forms.ComboBox
        Me.cboCd12 = New System.Windows.Forms.ComboBox
        Me.cboCd22 = New System.Windows.Forms.ComboBox
        Me.cboCts02 = New System.Windows.Forms.ComboBox
        Me.cboCts12 = New System.Windows.Forms.ComboBox
        Me.chkEnProxyAu2 = New System.Windows.Forms.CheckBox
        Me.txtProxyPort2 = New System.Windows.Forms.TextBox
        Me.cboDsr22 = New System.Windows.Forms.ComboBox
        Me.txtProxyAddr2 = New System.Windows.Forms.TextBox
        Me.cboDsr12 = New System.Windows.Forms.ComboBox
        Me.txtReqPwd2 = New System.Windows.Forms.TextBox
        Me.chkEnEnc2 = New System.Windows.Forms.CheckBox
        Me.cboProxyType2 = New System.Windows.Forms.ComboBox
        Me.chkProxy2 = New System.Windows.Forms.CheckBox
        Me.cboDsr02 = New System.Windows.Forms.ComboBox
        Me.cboCts22 = New System.Windows.Forms.ComboBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.pnKa2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.numNoAct2 = New System.Windows.Forms.NumericUpDown
        Me.chkNoAct2 = New System.Windows.Forms.CheckBox
        Me.lblKaIfSec2 = New System.Windows.Forms.Label
        Me.lblKaSec2 = New System.Windows.Forms.Label
        Me.numRep2 = New System.Windows.Forms.NumericUpDown
        Me.numKa2 = New System.Windows.Forms.NumericUpDown
        Me.chkKa2 = New System.Windows.Forms.CheckBox
        Me.lblKaIf2 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.rbRaw2 = New System.Windows.Forms.RadioButton
        Me.rbTelnet2 = New System.Windows.Forms.RadioButton
        Me.pnRaw2 = New System.Windows.Forms.Panel
        Me.cboWrite2 = New System.Windows.Forms.ComboBox
        Me.cboRead2 = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.pnTelnet2 = New System.Windows.Forms.Panel
        Me.Label44 = New System.Windows.Forms.Label
        Me.numSend2 = New System.Windows.Forms.NumericUpDown
        Me.chkSend2 = New System.Windows.Forms.CheckBox
        Me.chkAllow2 = New System.Windows.Forms.CheckBox
        Me.chkNotify2 = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.cboStopBit2 = New System.Windows.Forms.ComboBox
        Me.cboParity2 = New System.Windows.Forms.ComboBox
        Me.cboFlow2 = New System.Windows.Forms.ComboBox
        Me.lblStopBit2 = New System.Windows.Forms.Label
        Me.lblParity2 = New System.Windows.Forms.Label
        Me.lblFlow2 = New System.Windows.Forms.Label
        Me.cboDataBit2 = New System.Windows.Forms.ComboBox
        Me.lblDataBit2 = New System.Windows.Forms.Label
        Me.cboBaud2 = New System.Windows.Forms.ComboBox
        Me.lblBaud2 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.chkNagle2 = New System.Windows.Forms.CheckBox
        Me.chkConn2 = New System.Windows.Forms.CheckBox
        Me.pnClient2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRecon2 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.pnServer2 = New System.Windows.Forms.Panel
        Me.txtMaxConn2 = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.pnUdp2 = New System.Windows.Forms.Panel
        Me.lblConUnit2 = New System.Windows.Forms.Label
        Me.txtUdpCon2 = New System.Windows.Forms.TextBox
        Me.cboUdpCon2 = New System.Windows.Forms.ComboBox
        Me.rbUdp2 = New System.Windows.Forms.RadioButton
        Me.txtUpdate = New System.Windows.Forms.TextBox
        Me.rbClient2 = New System.Windows.Forms.RadioButton
        Me.rbServer2 = New System.Windows.Forms.RadioButton
        Me.chkVsp2 = New System.Windows.Forms.CheckBox
        Me.chkBaudEmulation2 = New System.Windows.Forms.CheckBox
        Me.txtLocalPort2 = New System.Windows.Forms.TextBox
        Me.chkLocalPort2 = New System.Windows.Forms.CheckBox
        Me.imglst = New System.Windows.Forms.ImageList(Me.components)
        Me.tv = New System.Windows.Forms.TreeView
        Me.cMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.cmDelAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmExpand = New System.Windows.Forms.ToolStripMenuItem
        Me.cmCollapse = New System.Windows.Forms.ToolStripMenuItem
        Me.rtbLog = New System.Windows.Forms.RichTextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tbtnEdit = New System.Windows.Forms.ToolStripButton
        Me.tbtnDelete = New System.Windows.Forms.ToolStripButton
        Me.tbtnDeleteAll = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tbtnHelp = New System.Windows.Forms.ToolStripButton
        Me.tbtnExit = New System.Windows.Forms.ToolStripButton
        Me.sFd = New System.Windows.Forms.SaveFileDialog
        Me.oFd = New System.Windows.Forms.OpenFileDialog
        Me.tmrState = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tpCreateMain.SuspendLayout()
        Me.tabCreate.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnKa.SuspendLayout()
        CType(Me.numNoAct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnRaw.SuspendLayout()
        Me.pnTelnet.SuspendLayout()
        CType(Me.numSend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.pnServer.SuspendLayout()
        Me.pnClient.SuspendLayout()
        Me.pnUdp.SuspendLayout()
        Me.tpEditMain.SuspendLayout()
        Me.tabEdit.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbEdConnType.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.pnKa2.SuspendLayout()
        CType(Me.numNoAct2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRep2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKa2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnRaw2.SuspendLayout()
        Me.pnTelnet2.SuspendLayout()
        CType(Me.numSend2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.pnClient2.SuspendLayout()
        Me.pnServer2.SuspendLayout()
        Me.pnUdp2.SuspendLayout()
        Me.cMenu.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        Me.SplitContainer1.Panel1.Controls.Add(Me.tabMain)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tv)
        '
        'SplitContainer1.Panel2
        '
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        Me.SplitContainer1.Panel2.Controls.Add(Me.rtbLog)
        '
        'tabMain
        '
        resources.ApplyResources(Me.tabMain, "tabMain")
        Me.tabMain.Controls.Add(Me.tpCreateMain)
        Me.tabMain.Controls.Add(Me.tpEditMain)
        Me.tabMain.ImageList = Me.imglst
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        '
        'tpCreateMain
        '
        resources.ApplyResources(Me.tpCreateMain, "tpCreateMain")
        Me.tpCreateMain.Controls.Add(Me.tabCreate)
        Me.tpCreateMain.Controls.Add(Me.txtCreate)
        Me.tpCreateMain.Name = "tpCreateMain"
        Me.tpCreateMain.UseVisualStyleBackColor = True
        '
        'tabCreate
        '
        resources.ApplyResources(Me.tabCreate, "tabCreate")
        Me.tabCreate.Controls.Add(Me.TabPage3)
        Me.tabCreate.Controls.Add(Me.TabPage4)
        Me.tabCreate.Name = "tabCreate"
        Me.tabCreate.SelectedIndex = 0
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.lblUdpInfo)
        Me.TabPage3.Controls.Add(Me.lblServerInfo)
        Me.TabPage3.Controls.Add(Me.txtProxyPwd)
        Me.TabPage3.Controls.Add(Me.txtReqPwd)
        Me.TabPage3.Controls.Add(Me.txtProxyAddr)
        Me.TabPage3.Controls.Add(Me.chkReqPwd)
        Me.TabPage3.Controls.Add(Me.cboProxyType)
        Me.TabPage3.Controls.Add(Me.chkProxyRedirect)
        Me.TabPage3.Controls.Add(Me.txtProxyUser)
        Me.TabPage3.Controls.Add(Me.txtProxyPort)
        Me.TabPage3.Controls.Add(Me.chkEnProxyAu)
        Me.TabPage3.Controls.Add(Me.chkEnEnc)
        Me.TabPage3.Controls.Add(Me.chkProxy)
        Me.TabPage3.Controls.Add(Me.cboCd0)
        Me.TabPage3.Controls.Add(Me.cboDsr0)
        Me.TabPage3.Controls.Add(Me.cboCts0)
        Me.TabPage3.Controls.Add(Me.cboCd1)
        Me.TabPage3.Controls.Add(Me.cboDsr1)
        Me.TabPage3.Controls.Add(Me.cboCts1)
        Me.TabPage3.Controls.Add(Me.cboCts2)
        Me.TabPage3.Controls.Add(Me.cboCd2)
        Me.TabPage3.Controls.Add(Me.cboDsr2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.CheckBoxWF62)
        Me.GroupBox2.Controls.Add(Me.CheckBoxET62)
        Me.GroupBox2.Controls.Add(Me.CheckBoxWWA)
        Me.GroupBox2.Controls.Add(Me.createIpRadioManual)
        Me.GroupBox2.Controls.Add(Me.createIpRadioAuto)
        Me.GroupBox2.Controls.Add(Me.lvIpList)
        Me.GroupBox2.Controls.Add(Me.cboCom)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.btnCreate)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtRemoteIP)
        Me.GroupBox2.Controls.Add(Me.btnSaveList)
        Me.GroupBox2.Controls.Add(Me.CheckBoxWF60)
        Me.GroupBox2.Controls.Add(Me.btnLoadList)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.CheckBoxET60)
        Me.GroupBox2.Controls.Add(Me.btnDelAll)
        Me.GroupBox2.Controls.Add(Me.ButtonRescan)
        Me.GroupBox2.Controls.Add(Me.btnDelOne)
        Me.GroupBox2.Controls.Add(Me.ComboIp)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnAdd)
        Me.GroupBox2.Controls.Add(Me.txtRemotePort)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'CheckBoxWF62
        '
        resources.ApplyResources(Me.CheckBoxWF62, "CheckBoxWF62")
        Me.CheckBoxWF62.Name = "CheckBoxWF62"
        Me.CheckBoxWF62.UseVisualStyleBackColor = True
        '
        'CheckBoxET62
        '
        resources.ApplyResources(Me.CheckBoxET62, "CheckBoxET62")
        Me.CheckBoxET62.Checked = True
        Me.CheckBoxET62.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxET62.Name = "CheckBoxET62"
        Me.CheckBoxET62.UseVisualStyleBackColor = True
        '
        'CheckBoxWWA
        '
        resources.ApplyResources(Me.CheckBoxWWA, "CheckBoxWWA")
        Me.CheckBoxWWA.Name = "CheckBoxWWA"
        Me.CheckBoxWWA.UseVisualStyleBackColor = True
        '
        'createIpRadioManual
        '
        resources.ApplyResources(Me.createIpRadioManual, "createIpRadioManual")
        Me.createIpRadioManual.Name = "createIpRadioManual"
        Me.createIpRadioManual.TabStop = True
        Me.createIpRadioManual.UseVisualStyleBackColor = True
        '
        'createIpRadioAuto
        '
        resources.ApplyResources(Me.createIpRadioAuto, "createIpRadioAuto")
        Me.createIpRadioAuto.Name = "createIpRadioAuto"
        Me.createIpRadioAuto.TabStop = True
        Me.createIpRadioAuto.UseVisualStyleBackColor = True
        '
        'lvIpList
        '
        resources.ApplyResources(Me.lvIpList, "lvIpList")
        Me.lvIpList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader5, Me.ColumnHeader7})
        Me.lvIpList.FullRowSelect = True
        Me.lvIpList.GridLines = True
        Me.lvIpList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvIpList.HideSelection = False
        Me.lvIpList.MultiSelect = False
        Me.lvIpList.Name = "lvIpList"
        Me.lvIpList.UseCompatibleStateImageBehavior = False
        Me.lvIpList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'ColumnHeader5
        '
        resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
        '
        'ColumnHeader7
        '
        resources.ApplyResources(Me.ColumnHeader7, "ColumnHeader7")
        '
        'cboCom
        '
        resources.ApplyResources(Me.cboCom, "cboCom")
        Me.cboCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCom.FormattingEnabled = True
        Me.cboCom.Name = "cboCom"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'btnCreate
        '
        resources.ApplyResources(Me.btnCreate, "btnCreate")
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtRemoteIP
        '
        resources.ApplyResources(Me.txtRemoteIP, "txtRemoteIP")
        Me.txtRemoteIP.Name = "txtRemoteIP"
        '
        'btnSaveList
        '
        resources.ApplyResources(Me.btnSaveList, "btnSaveList")
        Me.btnSaveList.Name = "btnSaveList"
        Me.btnSaveList.UseVisualStyleBackColor = True
        '
        'CheckBoxWF60
        '
        resources.ApplyResources(Me.CheckBoxWF60, "CheckBoxWF60")
        Me.CheckBoxWF60.Name = "CheckBoxWF60"
        Me.CheckBoxWF60.UseVisualStyleBackColor = True
        '
        'btnLoadList
        '
        resources.ApplyResources(Me.btnLoadList, "btnLoadList")
        Me.btnLoadList.Name = "btnLoadList"
        Me.btnLoadList.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'CheckBoxET60
        '
        resources.ApplyResources(Me.CheckBoxET60, "CheckBoxET60")
        Me.CheckBoxET60.Name = "CheckBoxET60"
        Me.CheckBoxET60.UseVisualStyleBackColor = True
        '
        'btnDelAll
        '
        resources.ApplyResources(Me.btnDelAll, "btnDelAll")
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.UseVisualStyleBackColor = True
        '
        'ButtonRescan
        '
        resources.ApplyResources(Me.ButtonRescan, "ButtonRescan")
        Me.ButtonRescan.Name = "ButtonRescan"
        Me.ButtonRescan.UseVisualStyleBackColor = True
        '
        'btnDelOne
        '
        resources.ApplyResources(Me.btnDelOne, "btnDelOne")
        Me.btnDelOne.Name = "btnDelOne"
        Me.btnDelOne.UseVisualStyleBackColor = True
        '
        'ComboIp
        '
        resources.ApplyResources(Me.ComboIp, "ComboIp")
        Me.ComboIp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIp.FormattingEnabled = True
        Me.ComboIp.Name = "ComboIp"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtRemotePort
        '
        resources.ApplyResources(Me.txtRemotePort, "txtRemotePort")
        Me.txtRemotePort.Name = "txtRemotePort"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.rbUdp)
        Me.GroupBox1.Controls.Add(Me.txtLocalPort)
        Me.GroupBox1.Controls.Add(Me.rbClient)
        Me.GroupBox1.Controls.Add(Me.chkLocalPort)
        Me.GroupBox1.Controls.Add(Me.chkBaudEmulation)
        Me.GroupBox1.Controls.Add(Me.chkVsp)
        Me.GroupBox1.Controls.Add(Me.rbServer)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rbUdp
        '
        resources.ApplyResources(Me.rbUdp, "rbUdp")
        Me.rbUdp.Name = "rbUdp"
        Me.rbUdp.UseVisualStyleBackColor = True
        '
        'txtLocalPort
        '
        resources.ApplyResources(Me.txtLocalPort, "txtLocalPort")
        Me.txtLocalPort.Name = "txtLocalPort"
        '
        'rbClient
        '
        resources.ApplyResources(Me.rbClient, "rbClient")
        Me.rbClient.Name = "rbClient"
        Me.rbClient.UseVisualStyleBackColor = True
        '
        'chkLocalPort
        '
        resources.ApplyResources(Me.chkLocalPort, "chkLocalPort")
        Me.chkLocalPort.Name = "chkLocalPort"
        Me.chkLocalPort.UseVisualStyleBackColor = True
        '
        'chkBaudEmulation
        '
        resources.ApplyResources(Me.chkBaudEmulation, "chkBaudEmulation")
        Me.chkBaudEmulation.Name = "chkBaudEmulation"
        Me.chkBaudEmulation.UseVisualStyleBackColor = True
        '
        'chkVsp
        '
        resources.ApplyResources(Me.chkVsp, "chkVsp")
        Me.chkVsp.Name = "chkVsp"
        Me.chkVsp.UseVisualStyleBackColor = True
        '
        'rbServer
        '
        resources.ApplyResources(Me.rbServer, "rbServer")
        Me.rbServer.Name = "rbServer"
        Me.rbServer.UseVisualStyleBackColor = True
        '
        'lblUdpInfo
        '
        resources.ApplyResources(Me.lblUdpInfo, "lblUdpInfo")
        Me.lblUdpInfo.Name = "lblUdpInfo"
        '
        'lblServerInfo
        '
        resources.ApplyResources(Me.lblServerInfo, "lblServerInfo")
        Me.lblServerInfo.Name = "lblServerInfo"
        '
        'txtProxyPwd
        '
        resources.ApplyResources(Me.txtProxyPwd, "txtProxyPwd")
        Me.txtProxyPwd.Name = "txtProxyPwd"
        '
        'txtReqPwd
        '
        resources.ApplyResources(Me.txtReqPwd, "txtReqPwd")
        Me.txtReqPwd.Name = "txtReqPwd"
        '
        'txtProxyAddr
        '
        resources.ApplyResources(Me.txtProxyAddr, "txtProxyAddr")
        Me.txtProxyAddr.Name = "txtProxyAddr"
        '
        'chkReqPwd
        '
        resources.ApplyResources(Me.chkReqPwd, "chkReqPwd")
        Me.chkReqPwd.Name = "chkReqPwd"
        Me.chkReqPwd.UseVisualStyleBackColor = True
        '
        'cboProxyType
        '
        resources.ApplyResources(Me.cboProxyType, "cboProxyType")
        Me.cboProxyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProxyType.FormattingEnabled = True
        Me.cboProxyType.Items.AddRange(New Object() {resources.GetString("cboProxyType.Items"), resources.GetString("cboProxyType.Items1"), resources.GetString("cboProxyType.Items2")})
        Me.cboProxyType.Name = "cboProxyType"
        '
        'chkProxyRedirect
        '
        resources.ApplyResources(Me.chkProxyRedirect, "chkProxyRedirect")
        Me.chkProxyRedirect.Name = "chkProxyRedirect"
        Me.chkProxyRedirect.UseVisualStyleBackColor = True
        '
        'txtProxyUser
        '
        resources.ApplyResources(Me.txtProxyUser, "txtProxyUser")
        Me.txtProxyUser.Name = "txtProxyUser"
        '
        'txtProxyPort
        '
        resources.ApplyResources(Me.txtProxyPort, "txtProxyPort")
        Me.txtProxyPort.Name = "txtProxyPort"
        '
        'chkEnProxyAu
        '
        resources.ApplyResources(Me.chkEnProxyAu, "chkEnProxyAu")
        Me.chkEnProxyAu.Name = "chkEnProxyAu"
        Me.chkEnProxyAu.UseVisualStyleBackColor = True
        '
        'chkEnEnc
        '
        resources.ApplyResources(Me.chkEnEnc, "chkEnEnc")
        Me.chkEnEnc.Name = "chkEnEnc"
        Me.chkEnEnc.UseVisualStyleBackColor = True
        '
        'chkProxy
        '
        resources.ApplyResources(Me.chkProxy, "chkProxy")
        Me.chkProxy.Name = "chkProxy"
        Me.chkProxy.UseVisualStyleBackColor = True
        '
        'cboCd0
        '
        resources.ApplyResources(Me.cboCd0, "cboCd0")
        Me.cboCd0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCd0.FormattingEnabled = True
        Me.cboCd0.Items.AddRange(New Object() {resources.GetString("cboCd0.Items"), resources.GetString("cboCd0.Items1")})
        Me.cboCd0.Name = "cboCd0"
        '
        'cboDsr0
        '
        resources.ApplyResources(Me.cboDsr0, "cboDsr0")
        Me.cboDsr0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDsr0.FormattingEnabled = True
        Me.cboDsr0.Items.AddRange(New Object() {resources.GetString("cboDsr0.Items"), resources.GetString("cboDsr0.Items1")})
        Me.cboDsr0.Name = "cboDsr0"
        '
        'cboCts0
        '
        resources.ApplyResources(Me.cboCts0, "cboCts0")
        Me.cboCts0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCts0.FormattingEnabled = True
        Me.cboCts0.Items.AddRange(New Object() {resources.GetString("cboCts0.Items"), resources.GetString("cboCts0.Items1")})
        Me.cboCts0.Name = "cboCts0"
        '
        'cboCd1
        '
        resources.ApplyResources(Me.cboCd1, "cboCd1")
        Me.cboCd1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCd1.FormattingEnabled = True
        Me.cboCd1.Items.AddRange(New Object() {resources.GetString("cboCd1.Items"), resources.GetString("cboCd1.Items1")})
        Me.cboCd1.Name = "cboCd1"
        '
        'cboDsr1
        '
        resources.ApplyResources(Me.cboDsr1, "cboDsr1")
        Me.cboDsr1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDsr1.FormattingEnabled = True
        Me.cboDsr1.Items.AddRange(New Object() {resources.GetString("cboDsr1.Items"), resources.GetString("cboDsr1.Items1")})
        Me.cboDsr1.Name = "cboDsr1"
        '
        'cboCts1
        '
        resources.ApplyResources(Me.cboCts1, "cboCts1")
        Me.cboCts1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCts1.FormattingEnabled = True
        Me.cboCts1.Items.AddRange(New Object() {resources.GetString("cboCts1.Items"), resources.GetString("cboCts1.Items1")})
        Me.cboCts1.Name = "cboCts1"
        '
        'cboCts2
        '
        resources.ApplyResources(Me.cboCts2, "cboCts2")
        Me.cboCts2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCts2.FormattingEnabled = True
        Me.cboCts2.Items.AddRange(New Object() {resources.GetString("cboCts2.Items"), resources.GetString("cboCts2.Items1")})
        Me.cboCts2.Name = "cboCts2"
        '
        'cboCd2
        '
        resources.ApplyResources(Me.cboCd2, "cboCd2")
        Me.cboCd2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCd2.FormattingEnabled = True
        Me.cboCd2.Items.AddRange(New Object() {resources.GetString("cboCd2.Items"), resources.GetString("cboCd2.Items1")})
        Me.cboCd2.Name = "cboCd2"
        '
        'cboDsr2
        '
        resources.ApplyResources(Me.cboDsr2, "cboDsr2")
        Me.cboDsr2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDsr2.FormattingEnabled = True
        Me.cboDsr2.Items.AddRange(New Object() {resources.GetString("cboDsr2.Items"), resources.GetString("cboDsr2.Items1")})
        Me.cboDsr2.Name = "cboDsr2"
        '
        'TabPage4
        '
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.pnKa)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.rbRaw)
        Me.GroupBox4.Controls.Add(Me.rbTelnet)
        Me.GroupBox4.Controls.Add(Me.pnRaw)
        Me.GroupBox4.Controls.Add(Me.pnTelnet)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'pnKa
        '
        resources.ApplyResources(Me.pnKa, "pnKa")
        Me.pnKa.Controls.Add(Me.Label9)
        Me.pnKa.Controls.Add(Me.numNoAct)
        Me.pnKa.Controls.Add(Me.chkNoAct)
        Me.pnKa.Controls.Add(Me.lblKaIf)
        Me.pnKa.Controls.Add(Me.lblKaIfSec)
        Me.pnKa.Controls.Add(Me.lblKaSec)
        Me.pnKa.Controls.Add(Me.numRep)
        Me.pnKa.Controls.Add(Me.numKa)
        Me.pnKa.Controls.Add(Me.chkKa)
        Me.pnKa.Name = "pnKa"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'numNoAct
        '
        resources.ApplyResources(Me.numNoAct, "numNoAct")
        Me.numNoAct.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numNoAct.Name = "numNoAct"
        Me.numNoAct.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'chkNoAct
        '
        resources.ApplyResources(Me.chkNoAct, "chkNoAct")
        Me.chkNoAct.Name = "chkNoAct"
        Me.chkNoAct.UseVisualStyleBackColor = True
        '
        'lblKaIf
        '
        resources.ApplyResources(Me.lblKaIf, "lblKaIf")
        Me.lblKaIf.Name = "lblKaIf"
        '
        'lblKaIfSec
        '
        resources.ApplyResources(Me.lblKaIfSec, "lblKaIfSec")
        Me.lblKaIfSec.Name = "lblKaIfSec"
        '
        'lblKaSec
        '
        resources.ApplyResources(Me.lblKaSec, "lblKaSec")
        Me.lblKaSec.Name = "lblKaSec"
        '
        'numRep
        '
        resources.ApplyResources(Me.numRep, "numRep")
        Me.numRep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRep.Name = "numRep"
        Me.numRep.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numKa
        '
        resources.ApplyResources(Me.numKa, "numKa")
        Me.numKa.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numKa.Name = "numKa"
        Me.numKa.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'chkKa
        '
        resources.ApplyResources(Me.chkKa, "chkKa")
        Me.chkKa.Name = "chkKa"
        Me.chkKa.UseVisualStyleBackColor = True
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.DarkGray
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.DarkGray
        Me.Label18.Name = "Label18"
        '
        'rbRaw
        '
        resources.ApplyResources(Me.rbRaw, "rbRaw")
        Me.rbRaw.Checked = True
        Me.rbRaw.Name = "rbRaw"
        Me.rbRaw.TabStop = True
        Me.rbRaw.UseVisualStyleBackColor = True
        '
        'rbTelnet
        '
        resources.ApplyResources(Me.rbTelnet, "rbTelnet")
        Me.rbTelnet.Name = "rbTelnet"
        Me.rbTelnet.UseVisualStyleBackColor = True
        '
        'pnRaw
        '
        resources.ApplyResources(Me.pnRaw, "pnRaw")
        Me.pnRaw.Controls.Add(Me.cboWrite)
        Me.pnRaw.Controls.Add(Me.cboRead)
        Me.pnRaw.Controls.Add(Me.Label20)
        Me.pnRaw.Controls.Add(Me.Label30)
        Me.pnRaw.Name = "pnRaw"
        '
        'cboWrite
        '
        resources.ApplyResources(Me.cboWrite, "cboWrite")
        Me.cboWrite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWrite.FormattingEnabled = True
        Me.cboWrite.Items.AddRange(New Object() {resources.GetString("cboWrite.Items"), resources.GetString("cboWrite.Items1"), resources.GetString("cboWrite.Items2")})
        Me.cboWrite.Name = "cboWrite"
        '
        'cboRead
        '
        resources.ApplyResources(Me.cboRead, "cboRead")
        Me.cboRead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRead.FormattingEnabled = True
        Me.cboRead.Items.AddRange(New Object() {resources.GetString("cboRead.Items"), resources.GetString("cboRead.Items1"), resources.GetString("cboRead.Items2")})
        Me.cboRead.Name = "cboRead"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'pnTelnet
        '
        resources.ApplyResources(Me.pnTelnet, "pnTelnet")
        Me.pnTelnet.Controls.Add(Me.Label19)
        Me.pnTelnet.Controls.Add(Me.numSend)
        Me.pnTelnet.Controls.Add(Me.chkSend)
        Me.pnTelnet.Controls.Add(Me.chkAllow)
        Me.pnTelnet.Controls.Add(Me.chkNotify)
        Me.pnTelnet.Name = "pnTelnet"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'numSend
        '
        resources.ApplyResources(Me.numSend, "numSend")
        Me.numSend.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSend.Name = "numSend"
        Me.numSend.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkSend
        '
        resources.ApplyResources(Me.chkSend, "chkSend")
        Me.chkSend.Name = "chkSend"
        Me.chkSend.UseVisualStyleBackColor = True
        '
        'chkAllow
        '
        resources.ApplyResources(Me.chkAllow, "chkAllow")
        Me.chkAllow.Checked = True
        Me.chkAllow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllow.Name = "chkAllow"
        Me.chkAllow.UseVisualStyleBackColor = True
        '
        'chkNotify
        '
        resources.ApplyResources(Me.chkNotify, "chkNotify")
        Me.chkNotify.Checked = True
        Me.chkNotify.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNotify.Name = "chkNotify"
        Me.chkNotify.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.cboStopBit)
        Me.GroupBox3.Controls.Add(Me.cboParity)
        Me.GroupBox3.Controls.Add(Me.cboFlow)
        Me.GroupBox3.Controls.Add(Me.lblStopBit)
        Me.GroupBox3.Controls.Add(Me.lblParity)
        Me.GroupBox3.Controls.Add(Me.lblFlow)
        Me.GroupBox3.Controls.Add(Me.cboDataBit)
        Me.GroupBox3.Controls.Add(Me.lblDataBit)
        Me.GroupBox3.Controls.Add(Me.cboBaud)
        Me.GroupBox3.Controls.Add(Me.lblBaud)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.chkNagle)
        Me.GroupBox3.Controls.Add(Me.chkConn)
        Me.GroupBox3.Controls.Add(Me.pnServer)
        Me.GroupBox3.Controls.Add(Me.pnClient)
        Me.GroupBox3.Controls.Add(Me.pnUdp)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cboStopBit
        '
        resources.ApplyResources(Me.cboStopBit, "cboStopBit")
        Me.cboStopBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStopBit.FormattingEnabled = True
        Me.cboStopBit.Items.AddRange(New Object() {resources.GetString("cboStopBit.Items"), resources.GetString("cboStopBit.Items1"), resources.GetString("cboStopBit.Items2")})
        Me.cboStopBit.Name = "cboStopBit"
        '
        'cboParity
        '
        resources.ApplyResources(Me.cboParity, "cboParity")
        Me.cboParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParity.FormattingEnabled = True
        Me.cboParity.Items.AddRange(New Object() {resources.GetString("cboParity.Items"), resources.GetString("cboParity.Items1"), resources.GetString("cboParity.Items2"), resources.GetString("cboParity.Items3"), resources.GetString("cboParity.Items4")})
        Me.cboParity.Name = "cboParity"
        '
        'cboFlow
        '
        resources.ApplyResources(Me.cboFlow, "cboFlow")
        Me.cboFlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFlow.FormattingEnabled = True
        Me.cboFlow.Items.AddRange(New Object() {resources.GetString("cboFlow.Items"), resources.GetString("cboFlow.Items1"), resources.GetString("cboFlow.Items2")})
        Me.cboFlow.Name = "cboFlow"
        '
        'lblStopBit
        '
        resources.ApplyResources(Me.lblStopBit, "lblStopBit")
        Me.lblStopBit.Name = "lblStopBit"
        '
        'lblParity
        '
        resources.ApplyResources(Me.lblParity, "lblParity")
        Me.lblParity.Name = "lblParity"
        '
        'lblFlow
        '
        resources.ApplyResources(Me.lblFlow, "lblFlow")
        Me.lblFlow.Name = "lblFlow"
        '
        'cboDataBit
        '
        resources.ApplyResources(Me.cboDataBit, "cboDataBit")
        Me.cboDataBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataBit.FormattingEnabled = True
        Me.cboDataBit.Items.AddRange(New Object() {resources.GetString("cboDataBit.Items"), resources.GetString("cboDataBit.Items1"), resources.GetString("cboDataBit.Items2"), resources.GetString("cboDataBit.Items3")})
        Me.cboDataBit.Name = "cboDataBit"
        '
        'lblDataBit
        '
        resources.ApplyResources(Me.lblDataBit, "lblDataBit")
        Me.lblDataBit.Name = "lblDataBit"
        '
        'cboBaud
        '
        resources.ApplyResources(Me.cboBaud, "cboBaud")
        Me.cboBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaud.FormattingEnabled = True
        Me.cboBaud.Items.AddRange(New Object() {resources.GetString("cboBaud.Items"), resources.GetString("cboBaud.Items1"), resources.GetString("cboBaud.Items2"), resources.GetString("cboBaud.Items3"), resources.GetString("cboBaud.Items4"), resources.GetString("cboBaud.Items5"), resources.GetString("cboBaud.Items6"), resources.GetString("cboBaud.Items7"), resources.GetString("cboBaud.Items8"), resources.GetString("cboBaud.Items9"), resources.GetString("cboBaud.Items10"), resources.GetString("cboBaud.Items11"), resources.GetString("cboBaud.Items12"), resources.GetString("cboBaud.Items13"), resources.GetString("cboBaud.Items14")})
        Me.cboBaud.Name = "cboBaud"
        '
        'lblBaud
        '
        resources.ApplyResources(Me.lblBaud, "lblBaud")
        Me.lblBaud.Name = "lblBaud"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'chkNagle
        '
        resources.ApplyResources(Me.chkNagle, "chkNagle")
        Me.chkNagle.Name = "chkNagle"
        Me.chkNagle.UseVisualStyleBackColor = True
        '
        'chkConn
        '
        resources.ApplyResources(Me.chkConn, "chkConn")
        Me.chkConn.Name = "chkConn"
        Me.chkConn.UseVisualStyleBackColor = True
        '
        'pnServer
        '
        resources.ApplyResources(Me.pnServer, "pnServer")
        Me.pnServer.Controls.Add(Me.txtMaxConn)
        Me.pnServer.Controls.Add(Me.Label38)
        Me.pnServer.Name = "pnServer"
        '
        'txtMaxConn
        '
        resources.ApplyResources(Me.txtMaxConn, "txtMaxConn")
        Me.txtMaxConn.Name = "txtMaxConn"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'pnClient
        '
        resources.ApplyResources(Me.pnClient, "pnClient")
        Me.pnClient.Controls.Add(Me.Label7)
        Me.pnClient.Controls.Add(Me.txtRecon)
        Me.pnClient.Controls.Add(Me.Label6)
        Me.pnClient.Name = "pnClient"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtRecon
        '
        resources.ApplyResources(Me.txtRecon, "txtRecon")
        Me.txtRecon.Name = "txtRecon"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'pnUdp
        '
        resources.ApplyResources(Me.pnUdp, "pnUdp")
        Me.pnUdp.Controls.Add(Me.lblConUnit)
        Me.pnUdp.Controls.Add(Me.txtUdpCon)
        Me.pnUdp.Controls.Add(Me.cboUdpCon)
        Me.pnUdp.Name = "pnUdp"
        '
        'lblConUnit
        '
        resources.ApplyResources(Me.lblConUnit, "lblConUnit")
        Me.lblConUnit.Name = "lblConUnit"
        '
        'txtUdpCon
        '
        resources.ApplyResources(Me.txtUdpCon, "txtUdpCon")
        Me.txtUdpCon.Name = "txtUdpCon"
        '
        'cboUdpCon
        '
        resources.ApplyResources(Me.cboUdpCon, "cboUdpCon")
        Me.cboUdpCon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUdpCon.FormattingEnabled = True
        Me.cboUdpCon.Items.AddRange(New Object() {resources.GetString("cboUdpCon.Items"), resources.GetString("cboUdpCon.Items1"), resources.GetString("cboUdpCon.Items2"), resources.GetString("cboUdpCon.Items3")})
        Me.cboUdpCon.Name = "cboUdpCon"
        '
        'txtCreate
        '
        resources.ApplyResources(Me.txtCreate, "txtCreate")
        Me.txtCreate.Name = "txtCreate"
        Me.txtCreate.ReadOnly = True
        '
        'tpEditMain
        '
        resources.ApplyResources(Me.tpEditMain, "tpEditMain")
        Me.tpEditMain.Controls.Add(Me.tabEdit)
        Me.tpEditMain.Controls.Add(Me.rbUdp2)
        Me.tpEditMain.Controls.Add(Me.txtUpdate)
        Me.tpEditMain.Controls.Add(Me.rbClient2)
        Me.tpEditMain.Controls.Add(Me.rbServer2)
        Me.tpEditMain.Controls.Add(Me.chkVsp2)
        Me.tpEditMain.Controls.Add(Me.chkBaudEmulation2)
        Me.tpEditMain.Controls.Add(Me.txtLocalPort2)
        Me.tpEditMain.Controls.Add(Me.chkLocalPort2)
        Me.tpEditMain.Name = "tpEditMain"
        Me.tpEditMain.UseVisualStyleBackColor = True
        '
        'tabEdit
        '
        resources.ApplyResources(Me.tabEdit, "tabEdit")
        Me.tabEdit.Controls.Add(Me.TabPage1)
        Me.tabEdit.Controls.Add(Me.TabPage2)
        Me.tabEdit.Name = "tabEdit"
        Me.tabEdit.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.gbEdConnType)
        Me.TabPage1.Controls.Add(Me.lblUdpInfo2)
        Me.TabPage1.Controls.Add(Me.chkReqPwd2)
        Me.TabPage1.Controls.Add(Me.chkProxyRedirect2)
        Me.TabPage1.Controls.Add(Me.txtProxyPwd2)
        Me.TabPage1.Controls.Add(Me.txtProxyUser2)
        Me.TabPage1.Controls.Add(Me.cboCd02)
        Me.TabPage1.Controls.Add(Me.cboCd12)
        Me.TabPage1.Controls.Add(Me.cboCd22)
        Me.TabPage1.Controls.Add(Me.cboCts02)
        Me.TabPage1.Controls.Add(Me.cboCts12)
        Me.TabPage1.Controls.Add(Me.chkEnProxyAu2)
        Me.TabPage1.Controls.Add(Me.txtProxyPort2)
        Me.TabPage1.Controls.Add(Me.cboDsr22)
        Me.TabPage1.Controls.Add(Me.txtProxyAddr2)
        Me.TabPage1.Controls.Add(Me.cboDsr12)
        Me.TabPage1.Controls.Add(Me.txtReqPwd2)
        Me.TabPage1.Controls.Add(Me.chkEnEnc2)
        Me.TabPage1.Controls.Add(Me.cboProxyType2)
        Me.TabPage1.Controls.Add(Me.chkProxy2)
        Me.TabPage1.Controls.Add(Me.cboDsr02)
        Me.TabPage1.Controls.Add(Me.cboCts22)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gbEdConnType
        '
        resources.ApplyResources(Me.gbEdConnType, "gbEdConnType")
        Me.gbEdConnType.Controls.Add(Me.CheckBoxEditWF62)
        Me.gbEdConnType.Controls.Add(Me.CheckBoxEditET62)
        Me.gbEdConnType.Controls.Add(Me.CheckBoxEditWWA)
        Me.gbEdConnType.Controls.Add(Me.editIpRadioManual)
        Me.gbEdConnType.Controls.Add(Me.editIpRadioAuto)
        Me.gbEdConnType.Controls.Add(Me.Label15)
        Me.gbEdConnType.Controls.Add(Me.Label14)
        Me.gbEdConnType.Controls.Add(Me.Label13)
        Me.gbEdConnType.Controls.Add(Me.CheckBoxEditWF60)
        Me.gbEdConnType.Controls.Add(Me.CheckBoxEditET60)
        Me.gbEdConnType.Controls.Add(Me.ButtonEditRescan)
        Me.gbEdConnType.Controls.Add(Me.ComboEditIp)
        Me.gbEdConnType.Controls.Add(Me.btnUpdate)
        Me.gbEdConnType.Controls.Add(Me.btnAdd2)
        Me.gbEdConnType.Controls.Add(Me.txtRemoteIp2)
        Me.gbEdConnType.Controls.Add(Me.btnSaveList2)
        Me.gbEdConnType.Controls.Add(Me.cboCom2)
        Me.gbEdConnType.Controls.Add(Me.btnLoadList2)
        Me.gbEdConnType.Controls.Add(Me.txtRemotePort2)
        Me.gbEdConnType.Controls.Add(Me.Label36)
        Me.gbEdConnType.Controls.Add(Me.Label35)
        Me.gbEdConnType.Controls.Add(Me.btnDelAll2)
        Me.gbEdConnType.Controls.Add(Me.btnDelOne2)
        Me.gbEdConnType.Controls.Add(Me.lblRemoteIp2)
        Me.gbEdConnType.Controls.Add(Me.lvIpList2)
        Me.gbEdConnType.Name = "gbEdConnType"
        Me.gbEdConnType.TabStop = False
        '
        'CheckBoxEditWF62
        '
        resources.ApplyResources(Me.CheckBoxEditWF62, "CheckBoxEditWF62")
        Me.CheckBoxEditWF62.Name = "CheckBoxEditWF62"
        Me.CheckBoxEditWF62.UseVisualStyleBackColor = True
        '
        'CheckBoxEditET62
        '
        resources.ApplyResources(Me.CheckBoxEditET62, "CheckBoxEditET62")
        Me.CheckBoxEditET62.Checked = True
        Me.CheckBoxEditET62.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEditET62.Name = "CheckBoxEditET62"
        Me.CheckBoxEditET62.UseVisualStyleBackColor = True
        '
        'CheckBoxEditWWA
        '
        resources.ApplyResources(Me.CheckBoxEditWWA, "CheckBoxEditWWA")
        Me.CheckBoxEditWWA.Name = "CheckBoxEditWWA"
        Me.CheckBoxEditWWA.UseVisualStyleBackColor = True
        '
        'editIpRadioManual
        '
        resources.ApplyResources(Me.editIpRadioManual, "editIpRadioManual")
        Me.editIpRadioManual.Name = "editIpRadioManual"
        Me.editIpRadioManual.TabStop = True
        Me.editIpRadioManual.UseVisualStyleBackColor = True
        '
        'editIpRadioAuto
        '
        resources.ApplyResources(Me.editIpRadioAuto, "editIpRadioAuto")
        Me.editIpRadioAuto.Name = "editIpRadioAuto"
        Me.editIpRadioAuto.TabStop = True
        Me.editIpRadioAuto.UseVisualStyleBackColor = True
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'CheckBoxEditWF60
        '
        resources.ApplyResources(Me.CheckBoxEditWF60, "CheckBoxEditWF60")
        Me.CheckBoxEditWF60.Name = "CheckBoxEditWF60"
        Me.CheckBoxEditWF60.UseVisualStyleBackColor = True
        '
        'CheckBoxEditET60
        '
        resources.ApplyResources(Me.CheckBoxEditET60, "CheckBoxEditET60")
        Me.CheckBoxEditET60.Name = "CheckBoxEditET60"
        Me.CheckBoxEditET60.UseVisualStyleBackColor = True
        '
        'ButtonEditRescan
        '
        resources.ApplyResources(Me.ButtonEditRescan, "ButtonEditRescan")
        Me.ButtonEditRescan.Name = "ButtonEditRescan"
        Me.ButtonEditRescan.UseVisualStyleBackColor = True
        '
        'ComboEditIp
        '
        resources.ApplyResources(Me.ComboEditIp, "ComboEditIp")
        Me.ComboEditIp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEditIp.FormattingEnabled = True
        Me.ComboEditIp.Name = "ComboEditIp"
        '
        'btnUpdate
        '
        resources.ApplyResources(Me.btnUpdate, "btnUpdate")
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnAdd2
        '
        resources.ApplyResources(Me.btnAdd2, "btnAdd2")
        Me.btnAdd2.Name = "btnAdd2"
        Me.btnAdd2.UseVisualStyleBackColor = True
        '
        'txtRemoteIp2
        '
        resources.ApplyResources(Me.txtRemoteIp2, "txtRemoteIp2")
        Me.txtRemoteIp2.Name = "txtRemoteIp2"
        '
        'btnSaveList2
        '
        resources.ApplyResources(Me.btnSaveList2, "btnSaveList2")
        Me.btnSaveList2.Name = "btnSaveList2"
        Me.btnSaveList2.UseVisualStyleBackColor = True
        '
        'cboCom2
        '
        resources.ApplyResources(Me.cboCom2, "cboCom2")
        Me.cboCom2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCom2.FormattingEnabled = True
        Me.cboCom2.Name = "cboCom2"
        '
        'btnLoadList2
        '
        resources.ApplyResources(Me.btnLoadList2, "btnLoadList2")
        Me.btnLoadList2.Name = "btnLoadList2"
        Me.btnLoadList2.UseVisualStyleBackColor = True
        '
        'txtRemotePort2
        '
        resources.ApplyResources(Me.txtRemotePort2, "txtRemotePort2")
        Me.txtRemotePort2.Name = "txtRemotePort2"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'btnDelAll2
        '
        resources.ApplyResources(Me.btnDelAll2, "btnDelAll2")
        Me.btnDelAll2.Name = "btnDelAll2"
        Me.btnDelAll2.UseVisualStyleBackColor = True
        '
        'btnDelOne2
        '
        resources.ApplyResources(Me.btnDelOne2, "btnDelOne2")
        Me.btnDelOne2.Name = "btnDelOne2"
        Me.btnDelOne2.UseVisualStyleBackColor = True
        '
        'lblRemoteIp2
        '
        resources.ApplyResources(Me.lblRemoteIp2, "lblRemoteIp2")
        Me.lblRemoteIp2.Name = "lblRemoteIp2"
        '
        'lvIpList2
        '
        resources.ApplyResources(Me.lvIpList2, "lvIpList2")
        Me.lvIpList2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader6, Me.ColumnHeader8})
        Me.lvIpList2.FullRowSelect = True
        Me.lvIpList2.GridLines = True
        Me.lvIpList2.Name = "lvIpList2"
        Me.lvIpList2.UseCompatibleStateImageBehavior = False
        Me.lvIpList2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'ColumnHeader6
        '
        resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
        '
        'ColumnHeader8
        '
        resources.ApplyResources(Me.ColumnHeader8, "ColumnHeader8")
        '
        'lblUdpInfo2
        '
        resources.ApplyResources(Me.lblUdpInfo2, "lblUdpInfo2")
        Me.lblUdpInfo2.Name = "lblUdpInfo2"
        '
        'chkReqPwd2
        '
        resources.ApplyResources(Me.chkReqPwd2, "chkReqPwd2")
        Me.chkReqPwd2.Name = "chkReqPwd2"
        Me.chkReqPwd2.UseVisualStyleBackColor = True
        '
        'chkProxyRedirect2
        '
        resources.ApplyResources(Me.chkProxyRedirect2, "chkProxyRedirect2")
        Me.chkProxyRedirect2.Name = "chkProxyRedirect2"
        Me.chkProxyRedirect2.UseVisualStyleBackColor = True
        '
        'txtProxyPwd2
        '
        resources.ApplyResources(Me.txtProxyPwd2, "txtProxyPwd2")
        Me.txtProxyPwd2.Name = "txtProxyPwd2"
        '
        'txtProxyUser2
        '
        resources.ApplyResources(Me.txtProxyUser2, "txtProxyUser2")
        Me.txtProxyUser2.Name = "txtProxyUser2"
        '
        'cboCd02
        '
        resources.ApplyResources(Me.cboCd02, "cboCd02")
        Me.cboCd02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCd02.FormattingEnabled = True
        Me.cboCd02.Items.AddRange(New Object() {resources.GetString("cboCd02.Items"), resources.GetString("cboCd02.Items1")})
        Me.cboCd02.Name = "cboCd02"
        '
        'cboCd12
        '
        resources.ApplyResources(Me.cboCd12, "cboCd12")
        Me.cboCd12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCd12.FormattingEnabled = True
        Me.cboCd12.Items.AddRange(New Object() {resources.GetString("cboCd12.Items"), resources.GetString("cboCd12.Items1")})
        Me.cboCd12.Name = "cboCd12"
        '
        'cboCd22
        '
        resources.ApplyResources(Me.cboCd22, "cboCd22")
        Me.cboCd22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCd22.FormattingEnabled = True
        Me.cboCd22.Items.AddRange(New Object() {resources.GetString("cboCd22.Items"), resources.GetString("cboCd22.Items1")})
        Me.cboCd22.Name = "cboCd22"
        '
        'cboCts02
        '
        resources.ApplyResources(Me.cboCts02, "cboCts02")
        Me.cboCts02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCts02.FormattingEnabled = True
        Me.cboCts02.Items.AddRange(New Object() {resources.GetString("cboCts02.Items"), resources.GetString("cboCts02.Items1")})
        Me.cboCts02.Name = "cboCts02"
        '
        'cboCts12
        '
        resources.ApplyResources(Me.cboCts12, "cboCts12")
        Me.cboCts12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCts12.FormattingEnabled = True
        Me.cboCts12.Items.AddRange(New Object() {resources.GetString("cboCts12.Items"), resources.GetString("cboCts12.Items1")})
        Me.cboCts12.Name = "cboCts12"
        '
        'chkEnProxyAu2
        '
        resources.ApplyResources(Me.chkEnProxyAu2, "chkEnProxyAu2")
        Me.chkEnProxyAu2.Name = "chkEnProxyAu2"
        Me.chkEnProxyAu2.UseVisualStyleBackColor = True
        '
        'txtProxyPort2
        '
        resources.ApplyResources(Me.txtProxyPort2, "txtProxyPort2")
        Me.txtProxyPort2.Name = "txtProxyPort2"
        '
        'cboDsr22
        '
        resources.ApplyResources(Me.cboDsr22, "cboDsr22")
        Me.cboDsr22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDsr22.FormattingEnabled = True
        Me.cboDsr22.Items.AddRange(New Object() {resources.GetString("cboDsr22.Items"), resources.GetString("cboDsr22.Items1")})
        Me.cboDsr22.Name = "cboDsr22"
        '
        'txtProxyAddr2
        '
        resources.ApplyResources(Me.txtProxyAddr2, "txtProxyAddr2")
        Me.txtProxyAddr2.Name = "txtProxyAddr2"
        '
        'cboDsr12
        '
        resources.ApplyResources(Me.cboDsr12, "cboDsr12")
        Me.cboDsr12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDsr12.FormattingEnabled = True
        Me.cboDsr12.Items.AddRange(New Object() {resources.GetString("cboDsr12.Items"), resources.GetString("cboDsr12.Items1")})
        Me.cboDsr12.Name = "cboDsr12"
        '
        'txtReqPwd2
        '
        resources.ApplyResources(Me.txtReqPwd2, "txtReqPwd2")
        Me.txtReqPwd2.Name = "txtReqPwd2"
        '
        'chkEnEnc2
        '
        resources.ApplyResources(Me.chkEnEnc2, "chkEnEnc2")
        Me.chkEnEnc2.Name = "chkEnEnc2"
        Me.chkEnEnc2.UseVisualStyleBackColor = True
        '
        'cboProxyType2
        '
        resources.ApplyResources(Me.cboProxyType2, "cboProxyType2")
        Me.cboProxyType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProxyType2.FormattingEnabled = True
        Me.cboProxyType2.Items.AddRange(New Object() {resources.GetString("cboProxyType2.Items"), resources.GetString("cboProxyType2.Items1"), resources.GetString("cboProxyType2.Items2")})
        Me.cboProxyType2.Name = "cboProxyType2"
        '
        'chkProxy2
        '
        resources.ApplyResources(Me.chkProxy2, "chkProxy2")
        Me.chkProxy2.Name = "chkProxy2"
        Me.chkProxy2.UseVisualStyleBackColor = True
        '
        'cboDsr02
        '
        resources.ApplyResources(Me.cboDsr02, "cboDsr02")
        Me.cboDsr02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDsr02.FormattingEnabled = True
        Me.cboDsr02.Items.AddRange(New Object() {resources.GetString("cboDsr02.Items"), resources.GetString("cboDsr02.Items1")})
        Me.cboDsr02.Name = "cboDsr02"
        '
        'cboCts22
        '
        resources.ApplyResources(Me.cboCts22, "cboCts22")
        Me.cboCts22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCts22.FormattingEnabled = True
        Me.cboCts22.Items.AddRange(New Object() {resources.GetString("cboCts22.Items"), resources.GetString("cboCts22.Items1")})
        Me.cboCts22.Name = "cboCts22"
        '
        'GroupBox10
        '
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.GroupBox13)
        Me.TabPage2.Controls.Add(Me.GroupBox11)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Controls.Add(Me.pnKa2)
        Me.GroupBox13.Controls.Add(Me.Label42)
        Me.GroupBox13.Controls.Add(Me.Label43)
        Me.GroupBox13.Controls.Add(Me.rbRaw2)
        Me.GroupBox13.Controls.Add(Me.rbTelnet2)
        Me.GroupBox13.Controls.Add(Me.pnRaw2)
        Me.GroupBox13.Controls.Add(Me.pnTelnet2)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'pnKa2
        '
        resources.ApplyResources(Me.pnKa2, "pnKa2")
        Me.pnKa2.Controls.Add(Me.Label10)
        Me.pnKa2.Controls.Add(Me.numNoAct2)
        Me.pnKa2.Controls.Add(Me.chkNoAct2)
        Me.pnKa2.Controls.Add(Me.lblKaIfSec2)
        Me.pnKa2.Controls.Add(Me.lblKaSec2)
        Me.pnKa2.Controls.Add(Me.numRep2)
        Me.pnKa2.Controls.Add(Me.numKa2)
        Me.pnKa2.Controls.Add(Me.chkKa2)
        Me.pnKa2.Controls.Add(Me.lblKaIf2)
        Me.pnKa2.Name = "pnKa2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'numNoAct2
        '
        resources.ApplyResources(Me.numNoAct2, "numNoAct2")
        Me.numNoAct2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numNoAct2.Name = "numNoAct2"
        Me.numNoAct2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkNoAct2
        '
        resources.ApplyResources(Me.chkNoAct2, "chkNoAct2")
        Me.chkNoAct2.Name = "chkNoAct2"
        Me.chkNoAct2.UseVisualStyleBackColor = True
        '
        'lblKaIfSec2
        '
        resources.ApplyResources(Me.lblKaIfSec2, "lblKaIfSec2")
        Me.lblKaIfSec2.Name = "lblKaIfSec2"
        '
        'lblKaSec2
        '
        resources.ApplyResources(Me.lblKaSec2, "lblKaSec2")
        Me.lblKaSec2.Name = "lblKaSec2"
        '
        'numRep2
        '
        resources.ApplyResources(Me.numRep2, "numRep2")
        Me.numRep2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRep2.Name = "numRep2"
        Me.numRep2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numKa2
        '
        resources.ApplyResources(Me.numKa2, "numKa2")
        Me.numKa2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numKa2.Name = "numKa2"
        Me.numKa2.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'chkKa2
        '
        resources.ApplyResources(Me.chkKa2, "chkKa2")
        Me.chkKa2.Name = "chkKa2"
        Me.chkKa2.UseVisualStyleBackColor = True
        '
        'lblKaIf2
        '
        resources.ApplyResources(Me.lblKaIf2, "lblKaIf2")
        Me.lblKaIf2.Name = "lblKaIf2"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.BackColor = System.Drawing.Color.DarkGray
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.BackColor = System.Drawing.Color.DarkGray
        Me.Label43.Name = "Label43"
        '
        'rbRaw2
        '
        resources.ApplyResources(Me.rbRaw2, "rbRaw2")
        Me.rbRaw2.Checked = True
        Me.rbRaw2.Name = "rbRaw2"
        Me.rbRaw2.TabStop = True
        Me.rbRaw2.UseVisualStyleBackColor = True
        '
        'rbTelnet2
        '
        resources.ApplyResources(Me.rbTelnet2, "rbTelnet2")
        Me.rbTelnet2.Name = "rbTelnet2"
        Me.rbTelnet2.UseVisualStyleBackColor = True
        '
        'pnRaw2
        '
        resources.ApplyResources(Me.pnRaw2, "pnRaw2")
        Me.pnRaw2.Controls.Add(Me.cboWrite2)
        Me.pnRaw2.Controls.Add(Me.cboRead2)
        Me.pnRaw2.Controls.Add(Me.Label45)
        Me.pnRaw2.Controls.Add(Me.Label46)
        Me.pnRaw2.Name = "pnRaw2"
        '
        'cboWrite2
        '
        resources.ApplyResources(Me.cboWrite2, "cboWrite2")
        Me.cboWrite2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWrite2.FormattingEnabled = True
        Me.cboWrite2.Items.AddRange(New Object() {resources.GetString("cboWrite2.Items"), resources.GetString("cboWrite2.Items1"), resources.GetString("cboWrite2.Items2")})
        Me.cboWrite2.Name = "cboWrite2"
        '
        'cboRead2
        '
        resources.ApplyResources(Me.cboRead2, "cboRead2")
        Me.cboRead2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRead2.FormattingEnabled = True
        Me.cboRead2.Items.AddRange(New Object() {resources.GetString("cboRead2.Items"), resources.GetString("cboRead2.Items1"), resources.GetString("cboRead2.Items2")})
        Me.cboRead2.Name = "cboRead2"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'pnTelnet2
        '
        resources.ApplyResources(Me.pnTelnet2, "pnTelnet2")
        Me.pnTelnet2.Controls.Add(Me.Label44)
        Me.pnTelnet2.Controls.Add(Me.numSend2)
        Me.pnTelnet2.Controls.Add(Me.chkSend2)
        Me.pnTelnet2.Controls.Add(Me.chkAllow2)
        Me.pnTelnet2.Controls.Add(Me.chkNotify2)
        Me.pnTelnet2.Name = "pnTelnet2"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'numSend2
        '
        resources.ApplyResources(Me.numSend2, "numSend2")
        Me.numSend2.Name = "numSend2"
        Me.numSend2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkSend2
        '
        resources.ApplyResources(Me.chkSend2, "chkSend2")
        Me.chkSend2.Name = "chkSend2"
        Me.chkSend2.UseVisualStyleBackColor = True
        '
        'chkAllow2
        '
        resources.ApplyResources(Me.chkAllow2, "chkAllow2")
        Me.chkAllow2.Name = "chkAllow2"
        Me.chkAllow2.UseVisualStyleBackColor = True
        '
        'chkNotify2
        '
        resources.ApplyResources(Me.chkNotify2, "chkNotify2")
        Me.chkNotify2.Name = "chkNotify2"
        Me.chkNotify2.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Controls.Add(Me.cboStopBit2)
        Me.GroupBox11.Controls.Add(Me.cboParity2)
        Me.GroupBox11.Controls.Add(Me.cboFlow2)
        Me.GroupBox11.Controls.Add(Me.lblStopBit2)
        Me.GroupBox11.Controls.Add(Me.lblParity2)
        Me.GroupBox11.Controls.Add(Me.lblFlow2)
        Me.GroupBox11.Controls.Add(Me.cboDataBit2)
        Me.GroupBox11.Controls.Add(Me.lblDataBit2)
        Me.GroupBox11.Controls.Add(Me.cboBaud2)
        Me.GroupBox11.Controls.Add(Me.lblBaud2)
        Me.GroupBox11.Controls.Add(Me.Label52)
        Me.GroupBox11.Controls.Add(Me.chkNagle2)
        Me.GroupBox11.Controls.Add(Me.chkConn2)
        Me.GroupBox11.Controls.Add(Me.pnClient2)
        Me.GroupBox11.Controls.Add(Me.pnServer2)
        Me.GroupBox11.Controls.Add(Me.pnUdp2)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'cboStopBit2
        '
        resources.ApplyResources(Me.cboStopBit2, "cboStopBit2")
        Me.cboStopBit2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStopBit2.FormattingEnabled = True
        Me.cboStopBit2.Items.AddRange(New Object() {resources.GetString("cboStopBit2.Items"), resources.GetString("cboStopBit2.Items1"), resources.GetString("cboStopBit2.Items2")})
        Me.cboStopBit2.Name = "cboStopBit2"
        '
        'cboParity2
        '
        resources.ApplyResources(Me.cboParity2, "cboParity2")
        Me.cboParity2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParity2.FormattingEnabled = True
        Me.cboParity2.Items.AddRange(New Object() {resources.GetString("cboParity2.Items"), resources.GetString("cboParity2.Items1"), resources.GetString("cboParity2.Items2"), resources.GetString("cboParity2.Items3"), resources.GetString("cboParity2.Items4")})
        Me.cboParity2.Name = "cboParity2"
        '
        'cboFlow2
        '
        resources.ApplyResources(Me.cboFlow2, "cboFlow2")
        Me.cboFlow2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFlow2.FormattingEnabled = True
        Me.cboFlow2.Items.AddRange(New Object() {resources.GetString("cboFlow2.Items"), resources.GetString("cboFlow2.Items1"), resources.GetString("cboFlow2.Items2")})
        Me.cboFlow2.Name = "cboFlow2"
        '
        'lblStopBit2
        '
        resources.ApplyResources(Me.lblStopBit2, "lblStopBit2")
        Me.lblStopBit2.Name = "lblStopBit2"
        '
        'lblParity2
        '
        resources.ApplyResources(Me.lblParity2, "lblParity2")
        Me.lblParity2.Name = "lblParity2"
        '
        'lblFlow2
        '
        resources.ApplyResources(Me.lblFlow2, "lblFlow2")
        Me.lblFlow2.Name = "lblFlow2"
        '
        'cboDataBit2
        '
        resources.ApplyResources(Me.cboDataBit2, "cboDataBit2")
        Me.cboDataBit2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataBit2.FormattingEnabled = True
        Me.cboDataBit2.Items.AddRange(New Object() {resources.GetString("cboDataBit2.Items"), resources.GetString("cboDataBit2.Items1"), resources.GetString("cboDataBit2.Items2"), resources.GetString("cboDataBit2.Items3")})
        Me.cboDataBit2.Name = "cboDataBit2"
        '
        'lblDataBit2
        '
        resources.ApplyResources(Me.lblDataBit2, "lblDataBit2")
        Me.lblDataBit2.Name = "lblDataBit2"
        '
        'cboBaud2
        '
        resources.ApplyResources(Me.cboBaud2, "cboBaud2")
        Me.cboBaud2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaud2.FormattingEnabled = True
        Me.cboBaud2.Items.AddRange(New Object() {resources.GetString("cboBaud2.Items"), resources.GetString("cboBaud2.Items1"), resources.GetString("cboBaud2.Items2"), resources.GetString("cboBaud2.Items3"), resources.GetString("cboBaud2.Items4"), resources.GetString("cboBaud2.Items5"), resources.GetString("cboBaud2.Items6"), resources.GetString("cboBaud2.Items7"), resources.GetString("cboBaud2.Items8"), resources.GetString("cboBaud2.Items9"), resources.GetString("cboBaud2.Items10"), resources.GetString("cboBaud2.Items11"), resources.GetString("cboBaud2.Items12"), resources.GetString("cboBaud2.Items13"), resources.GetString("cboBaud2.Items14")})
        Me.cboBaud2.Name = "cboBaud2"
        '
        'lblBaud2
        '
        resources.ApplyResources(Me.lblBaud2, "lblBaud2")
        Me.lblBaud2.Name = "lblBaud2"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'chkNagle2
        '
        resources.ApplyResources(Me.chkNagle2, "chkNagle2")
        Me.chkNagle2.Name = "chkNagle2"
        Me.chkNagle2.UseVisualStyleBackColor = True
        '
        'chkConn2
        '
        resources.ApplyResources(Me.chkConn2, "chkConn2")
        Me.chkConn2.Name = "chkConn2"
        Me.chkConn2.UseVisualStyleBackColor = True
        '
        'pnClient2
        '
        resources.ApplyResources(Me.pnClient2, "pnClient2")
        Me.pnClient2.Controls.Add(Me.Label2)
        Me.pnClient2.Controls.Add(Me.txtRecon2)
        Me.pnClient2.Controls.Add(Me.Label37)
        Me.pnClient2.Name = "pnClient2"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtRecon2
        '
        resources.ApplyResources(Me.txtRecon2, "txtRecon2")
        Me.txtRecon2.Name = "txtRecon2"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'pnServer2
        '
        resources.ApplyResources(Me.pnServer2, "pnServer2")
        Me.pnServer2.Controls.Add(Me.txtMaxConn2)
        Me.pnServer2.Controls.Add(Me.Label53)
        Me.pnServer2.Name = "pnServer2"
        '
        'txtMaxConn2
        '
        resources.ApplyResources(Me.txtMaxConn2, "txtMaxConn2")
        Me.txtMaxConn2.Name = "txtMaxConn2"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'pnUdp2
        '
        resources.ApplyResources(Me.pnUdp2, "pnUdp2")
        Me.pnUdp2.Controls.Add(Me.lblConUnit2)
        Me.pnUdp2.Controls.Add(Me.txtUdpCon2)
        Me.pnUdp2.Controls.Add(Me.cboUdpCon2)
        Me.pnUdp2.Name = "pnUdp2"
        '
        'lblConUnit2
        '
        resources.ApplyResources(Me.lblConUnit2, "lblConUnit2")
        Me.lblConUnit2.CausesValidation = False
        Me.lblConUnit2.Name = "lblConUnit2"
        '
        'txtUdpCon2
        '
        resources.ApplyResources(Me.txtUdpCon2, "txtUdpCon2")
        Me.txtUdpCon2.CausesValidation = False
        Me.txtUdpCon2.Name = "txtUdpCon2"
        '
        'cboUdpCon2
        '
        resources.ApplyResources(Me.cboUdpCon2, "cboUdpCon2")
        Me.cboUdpCon2.CausesValidation = False
        Me.cboUdpCon2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUdpCon2.FormattingEnabled = True
        Me.cboUdpCon2.Items.AddRange(New Object() {resources.GetString("cboUdpCon2.Items"), resources.GetString("cboUdpCon2.Items1"), resources.GetString("cboUdpCon2.Items2"), resources.GetString("cboUdpCon2.Items3")})
        Me.cboUdpCon2.Name = "cboUdpCon2"
        '
        'rbUdp2
        '
        resources.ApplyResources(Me.rbUdp2, "rbUdp2")
        Me.rbUdp2.Name = "rbUdp2"
        Me.rbUdp2.UseVisualStyleBackColor = True
        '
        'txtUpdate
        '
        resources.ApplyResources(Me.txtUpdate, "txtUpdate")
        Me.txtUpdate.Name = "txtUpdate"
        Me.txtUpdate.ReadOnly = True
        '
        'rbClient2
        '
        resources.ApplyResources(Me.rbClient2, "rbClient2")
        Me.rbClient2.Name = "rbClient2"
        Me.rbClient2.UseVisualStyleBackColor = True
        '
        'rbServer2
        '
        resources.ApplyResources(Me.rbServer2, "rbServer2")
        Me.rbServer2.Checked = True
        Me.rbServer2.Name = "rbServer2"
        Me.rbServer2.TabStop = True
        Me.rbServer2.UseVisualStyleBackColor = True
        '
        'chkVsp2
        '
        resources.ApplyResources(Me.chkVsp2, "chkVsp2")
        Me.chkVsp2.Name = "chkVsp2"
        Me.chkVsp2.UseVisualStyleBackColor = True
        '
        'chkBaudEmulation2
        '
        resources.ApplyResources(Me.chkBaudEmulation2, "chkBaudEmulation2")
        Me.chkBaudEmulation2.Name = "chkBaudEmulation2"
        Me.chkBaudEmulation2.UseVisualStyleBackColor = True
        '
        'txtLocalPort2
        '
        resources.ApplyResources(Me.txtLocalPort2, "txtLocalPort2")
        Me.txtLocalPort2.Name = "txtLocalPort2"
        '
        'chkLocalPort2
        '
        resources.ApplyResources(Me.chkLocalPort2, "chkLocalPort2")
        Me.chkLocalPort2.Name = "chkLocalPort2"
        Me.chkLocalPort2.UseVisualStyleBackColor = True
        '
        'imglst
        '
        Me.imglst.ImageStream = CType(resources.GetObject("imglst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglst.TransparentColor = System.Drawing.Color.Transparent
        Me.imglst.Images.SetKeyName(0, "delete16.png")
        Me.imglst.Images.SetKeyName(1, "accept16.png")
        Me.imglst.Images.SetKeyName(2, "add16.png")
        Me.imglst.Images.SetKeyName(3, "edit16.png")
        '
        'tv
        '
        resources.ApplyResources(Me.tv, "tv")
        Me.tv.ContextMenuStrip = Me.cMenu
        Me.tv.FullRowSelect = True
        Me.tv.HideSelection = False
        Me.tv.Name = "tv"
        '
        'cMenu
        '
        resources.ApplyResources(Me.cMenu, "cMenu")
        Me.cMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmEdit, Me.ToolStripSeparator2, Me.cmDelete, Me.cmDelAll, Me.ToolStripSeparator3, Me.cmExpand, Me.cmCollapse})
        Me.cMenu.Name = "cMenu"
        Me.cMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.cMenu.ShowImageMargin = False
        '
        'cmEdit
        '
        resources.ApplyResources(Me.cmEdit, "cmEdit")
        Me.cmEdit.Name = "cmEdit"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'cmDelete
        '
        resources.ApplyResources(Me.cmDelete, "cmDelete")
        Me.cmDelete.Name = "cmDelete"
        '
        'cmDelAll
        '
        resources.ApplyResources(Me.cmDelAll, "cmDelAll")
        Me.cmDelAll.Name = "cmDelAll"
        '
        'ToolStripSeparator3
        '
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'cmExpand
        '
        resources.ApplyResources(Me.cmExpand, "cmExpand")
        Me.cmExpand.Name = "cmExpand"
        '
        'cmCollapse
        '
        resources.ApplyResources(Me.cmCollapse, "cmCollapse")
        Me.cmCollapse.Name = "cmCollapse"
        '
        'rtbLog
        '
        resources.ApplyResources(Me.rtbLog, "rtbLog")
        Me.rtbLog.BackColor = System.Drawing.Color.LightYellow
        Me.rtbLog.EnableAutoDragDrop = True
        Me.rtbLog.Name = "rtbLog"
        Me.rtbLog.ReadOnly = True
        Me.rtbLog.ShowSelectionMargin = True
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbtnEdit, Me.tbtnDelete, Me.tbtnDeleteAll, Me.ToolStripSeparator1, Me.tbtnHelp, Me.tbtnExit})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tbtnEdit
        '
        resources.ApplyResources(Me.tbtnEdit, "tbtnEdit")
        Me.tbtnEdit.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtnEdit.Name = "tbtnEdit"
        '
        'tbtnDelete
        '
        resources.ApplyResources(Me.tbtnDelete, "tbtnDelete")
        Me.tbtnDelete.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtnDelete.Name = "tbtnDelete"
        '
        'tbtnDeleteAll
        '
        resources.ApplyResources(Me.tbtnDeleteAll, "tbtnDeleteAll")
        Me.tbtnDeleteAll.Name = "tbtnDeleteAll"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tbtnHelp
        '
        resources.ApplyResources(Me.tbtnHelp, "tbtnHelp")
        Me.tbtnHelp.Margin = New System.Windows.Forms.Padding(2)
        Me.tbtnHelp.Name = "tbtnHelp"
        '
        'tbtnExit
        '
        resources.ApplyResources(Me.tbtnExit, "tbtnExit")
        Me.tbtnExit.Name = "tbtnExit"
        '
        'sFd
        '
        resources.ApplyResources(Me.sFd, "sFd")
        '
        'oFd
        '
        resources.ApplyResources(Me.oFd, "oFd")
        '
        'tmrState
        '
        Me.tmrState.Interval = 200
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tpCreateMain.ResumeLayout(False)
        Me.tpCreateMain.PerformLayout()
        Me.tabCreate.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnKa.ResumeLayout(False)
        Me.pnKa.PerformLayout()
        CType(Me.numNoAct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRaw.ResumeLayout(False)
        Me.pnRaw.PerformLayout()
        Me.pnTelnet.ResumeLayout(False)
        Me.pnTelnet.PerformLayout()
        CType(Me.numSend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.pnServer.ResumeLayout(False)
        Me.pnServer.PerformLayout()
        Me.pnClient.ResumeLayout(False)
        Me.pnClient.PerformLayout()
        Me.pnUdp.ResumeLayout(False)
        Me.pnUdp.PerformLayout()
        Me.tpEditMain.ResumeLayout(False)
        Me.tpEditMain.PerformLayout()
        Me.tabEdit.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.gbEdConnType.ResumeLayout(False)
        Me.gbEdConnType.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.pnKa2.ResumeLayout(False)
        Me.pnKa2.PerformLayout()
        CType(Me.numNoAct2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRep2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKa2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnRaw2.ResumeLayout(False)
        Me.pnRaw2.PerformLayout()
        Me.pnTelnet2.ResumeLayout(False)
        Me.pnTelnet2.PerformLayout()
        CType(Me.numSend2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.pnClient2.ResumeLayout(False)
        Me.pnClient2.PerformLayout()
        Me.pnServer2.ResumeLayout(False)
        Me.pnServer2.PerformLayout()
        Me.pnUdp2.ResumeLayout(False)
        Me.pnUdp2.PerformLayout()
        Me.cMenu.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents imglst As System.Windows.Forms.ImageList
    Friend WithEvents sFd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents oFd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tbtnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnDeleteAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmrState As System.Windows.Forms.Timer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpCreateMain As System.Windows.Forms.TabPage
    Friend WithEvents tabCreate As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtRemotePort As System.Windows.Forms.TextBox
    Friend WithEvents chkBaudEmulation As System.Windows.Forms.CheckBox
    Friend WithEvents chkVsp As System.Windows.Forms.CheckBox
    Friend WithEvents cboCom As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblUdpInfo As System.Windows.Forms.Label
    Friend WithEvents lblServerInfo As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents pnKa As System.Windows.Forms.Panel
    Friend WithEvents lblKaIf As System.Windows.Forms.Label
    Friend WithEvents lblKaIfSec As System.Windows.Forms.Label
    Friend WithEvents lblKaSec As System.Windows.Forms.Label
    Friend WithEvents numRep As System.Windows.Forms.NumericUpDown
    Friend WithEvents numKa As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkKa As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents rbRaw As System.Windows.Forms.RadioButton
    Friend WithEvents rbTelnet As System.Windows.Forms.RadioButton
    Friend WithEvents pnRaw As System.Windows.Forms.Panel
    Friend WithEvents cboWrite As System.Windows.Forms.ComboBox
    Friend WithEvents cboRead As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents pnTelnet As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents numSend As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSend As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllow As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotify As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboStopBit As System.Windows.Forms.ComboBox
    Friend WithEvents cboParity As System.Windows.Forms.ComboBox
    Friend WithEvents cboFlow As System.Windows.Forms.ComboBox
    Friend WithEvents lblStopBit As System.Windows.Forms.Label
    Friend WithEvents lblParity As System.Windows.Forms.Label
    Friend WithEvents lblFlow As System.Windows.Forms.Label
    Friend WithEvents cboDataBit As System.Windows.Forms.ComboBox
    Friend WithEvents lblDataBit As System.Windows.Forms.Label
    Friend WithEvents cboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkNagle As System.Windows.Forms.CheckBox
    Friend WithEvents chkConn As System.Windows.Forms.CheckBox
    Friend WithEvents pnUdp As System.Windows.Forms.Panel
    Friend WithEvents lblConUnit As System.Windows.Forms.Label
    Friend WithEvents txtUdpCon As System.Windows.Forms.TextBox
    Friend WithEvents cboUdpCon As System.Windows.Forms.ComboBox
    Friend WithEvents pnServer As System.Windows.Forms.Panel
    Friend WithEvents txtMaxConn As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents pnClient As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRecon As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents txtCreate As System.Windows.Forms.TextBox
    Friend WithEvents tpEditMain As System.Windows.Forms.TabPage
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents txtUpdate As System.Windows.Forms.TextBox
    Friend WithEvents tabEdit As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdd2 As System.Windows.Forms.Button
    Friend WithEvents txtRemotePort2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRemoteIp2 As System.Windows.Forms.TextBox
    Friend WithEvents chkBaudEmulation2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVsp2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblRemoteIp2 As System.Windows.Forms.Label
    Friend WithEvents cboCom2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents gbEdConnType As System.Windows.Forms.GroupBox
    Friend WithEvents rbUdp2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbClient2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbServer2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnSaveList2 As System.Windows.Forms.Button
    Friend WithEvents btnLoadList2 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnDelAll2 As System.Windows.Forms.Button
    Friend WithEvents btnDelOne2 As System.Windows.Forms.Button
    Friend WithEvents lvIpList2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblUdpInfo2 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents pnKa2 As System.Windows.Forms.Panel
    Friend WithEvents lblKaIf2 As System.Windows.Forms.Label
    Friend WithEvents lblKaIfSec2 As System.Windows.Forms.Label
    Friend WithEvents lblKaSec2 As System.Windows.Forms.Label
    Friend WithEvents numRep2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numKa2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkKa2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents rbRaw2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbTelnet2 As System.Windows.Forms.RadioButton
    Friend WithEvents pnRaw2 As System.Windows.Forms.Panel
    Friend WithEvents cboWrite2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboRead2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents pnTelnet2 As System.Windows.Forms.Panel
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents numSend2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSend2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllow2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotify2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents cboStopBit2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboParity2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboFlow2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblStopBit2 As System.Windows.Forms.Label
    Friend WithEvents lblParity2 As System.Windows.Forms.Label
    Friend WithEvents lblFlow2 As System.Windows.Forms.Label
    Friend WithEvents cboDataBit2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblDataBit2 As System.Windows.Forms.Label
    Friend WithEvents cboBaud2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaud2 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents chkNagle2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkConn2 As System.Windows.Forms.CheckBox
    Friend WithEvents pnUdp2 As System.Windows.Forms.Panel
    Friend WithEvents lblConUnit2 As System.Windows.Forms.Label
    Friend WithEvents txtUdpCon2 As System.Windows.Forms.TextBox
    Friend WithEvents cboUdpCon2 As System.Windows.Forms.ComboBox
    Friend WithEvents pnClient2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRecon2 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents pnServer2 As System.Windows.Forms.Panel
    Friend WithEvents txtMaxConn2 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents rtbLog As System.Windows.Forms.RichTextBox
    Friend WithEvents cMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmDelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmExpand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCollapse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtLocalPort2 As System.Windows.Forms.TextBox
    Friend WithEvents chkLocalPort2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numNoAct As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkNoAct As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents numNoAct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkNoAct2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtReqPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyAddr As System.Windows.Forms.TextBox
    Friend WithEvents chkReqPwd As System.Windows.Forms.CheckBox
    Friend WithEvents cboProxyType As System.Windows.Forms.ComboBox
    Friend WithEvents chkProxyRedirect As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyUser As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents chkEnProxyAu As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnEnc As System.Windows.Forms.CheckBox
    Friend WithEvents chkProxy As System.Windows.Forms.CheckBox
    Friend WithEvents cboCd0 As System.Windows.Forms.ComboBox
    Friend WithEvents cboDsr0 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCts0 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCd1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboDsr1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCts1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCts2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCd2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboDsr2 As System.Windows.Forms.ComboBox
    Friend WithEvents chkReqPwd2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkProxyRedirect2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyPwd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyUser2 As System.Windows.Forms.TextBox
    Friend WithEvents cboCd02 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCd12 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCd22 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCts02 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCts12 As System.Windows.Forms.ComboBox
    Friend WithEvents chkEnProxyAu2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyPort2 As System.Windows.Forms.TextBox
    Friend WithEvents cboDsr22 As System.Windows.Forms.ComboBox
    Friend WithEvents txtProxyAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents cboDsr12 As System.Windows.Forms.ComboBox
    Friend WithEvents txtReqPwd2 As System.Windows.Forms.TextBox
    Friend WithEvents chkEnEnc2 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProxyType2 As System.Windows.Forms.ComboBox
    Friend WithEvents chkProxy2 As System.Windows.Forms.CheckBox
    Friend WithEvents cboDsr02 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCts22 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboIp As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbUdp As System.Windows.Forms.RadioButton
    Friend WithEvents txtLocalPort As System.Windows.Forms.TextBox
    Friend WithEvents rbClient As System.Windows.Forms.RadioButton
    Friend WithEvents chkLocalPort As System.Windows.Forms.CheckBox
    Friend WithEvents txtRemoteIP As System.Windows.Forms.TextBox
    Friend WithEvents rbServer As System.Windows.Forms.RadioButton
    Friend WithEvents createIpRadioManual As System.Windows.Forms.RadioButton
    Friend WithEvents createIpRadioAuto As System.Windows.Forms.RadioButton
    Friend WithEvents editIpRadioManual As System.Windows.Forms.RadioButton
    Friend WithEvents editIpRadioAuto As System.Windows.Forms.RadioButton

End Class
