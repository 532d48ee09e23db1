Partial Class Form2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_fldrPath_setCnfData = New System.Windows.Forms.Label()
        Me.cb_WarAn_choosePack = New System.Windows.Forms.CheckBox()
        Me.lbl_cleanInstal_choseAction = New System.Windows.Forms.Label()
        Me.lbl_updateMelroLia_choseAction = New System.Windows.Forms.Label()
        Me.lbl_bindToCad_ChoseAction = New System.Windows.Forms.Label()
        Me.lbl_info1_ChoseAction = New System.Windows.Forms.Label()
        Me.pb_intro_langPL = New System.Windows.Forms.PictureBox()
        Me.pb_intro_langGB = New System.Windows.Forms.PictureBox()
        Me.lbl_saveCnfFile_choseAction = New System.Windows.Forms.Label()
        Me.lbl_addExtApps_ChoseAction = New System.Windows.Forms.Label()
        Me.lbl_instlMelroLia_ChoseAction = New System.Windows.Forms.Label()
        Me.lbl_addExtApps_AddExtApps = New System.Windows.Forms.Label()
        Me.TabInstall = New System.Windows.Forms.TabPage()
        Me.lbl_info2_Instal = New System.Windows.Forms.Label()
        Me.lbl_info1_Instal = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.rtb_main_Instal = New MelroLiaRichTextBox()
        Me.TabConfirm = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rtb_treeView_Confirm = New System.Windows.Forms.RichTextBox()
        Me.btn_Confirm_Prev = New System.Windows.Forms.Button()
        Me.btn_Confirm_Next = New System.Windows.Forms.Button()
        Me.rtb_main_Confirm = New MelroLiaRichTextBox()
        Me.TabSetCnfData = New System.Windows.Forms.TabPage()
        Me.lbl_info1_setCnfData = New System.Windows.Forms.Label()
        Me.lbl_errInfo_setCnfData = New System.Windows.Forms.Label()
        Me.pb_errPic_setCnfData = New System.Windows.Forms.PictureBox()
        Me.btn_setFlrd_setCnfData = New System.Windows.Forms.Button()
        Me.lbl_fldr_setCnfData = New System.Windows.Forms.Label()
        Me.btn_setCnfData_Prev = New System.Windows.Forms.Button()
        Me.btn_setCnfData_Next = New System.Windows.Forms.Button()
        Me.lbl_tlo_setCnfData = New System.Windows.Forms.Label()
        Me.rtb_main_setCnfData = New MelroLiaRichTextBox()
        Me.TabChoosePack = New System.Windows.Forms.TabPage()
        Me.lbl_info1_choosePack = New System.Windows.Forms.Label()
        Me.cb_GeekOn_choosePack = New System.Windows.Forms.CheckBox()
        Me.btn_choosePack_Prev = New System.Windows.Forms.Button()
        Me.btn_choosePack_Next = New System.Windows.Forms.Button()
        Me.rtb_errInfo2_choosePack = New MelroLiaRichTextBox()
        Me.rtb_errInfo1_choosePack = New MelroLiaRichTextBox()
        Me.rtb_main_choosePack = New MelroLiaRichTextBox()
        Me.TabSetFldr = New System.Windows.Forms.TabPage()
        Me.lbl_errInfo_setFldr = New System.Windows.Forms.Label()
        Me.lbl_info1_setFldr = New System.Windows.Forms.Label()
        Me.pb_errImg_setFldr = New System.Windows.Forms.PictureBox()
        Me.btn_ChoseFldr_setFldr = New System.Windows.Forms.Button()
        Me.dirLbl_setFldr = New System.Windows.Forms.Label()
        Me.lbl_2_3 = New System.Windows.Forms.Label()
        Me.btn_setFldr_Prev = New System.Windows.Forms.Button()
        Me.btn_setFldr_Next = New System.Windows.Forms.Button()
        Me.lbl_tlo_setFldr = New System.Windows.Forms.Label()
        Me.rtb_main_setFldr = New MelroLiaRichTextBox()
        Me.TabAddExtApps = New System.Windows.Forms.TabPage()
        Me.btn_addExtApps_AddExtApps = New System.Windows.Forms.Button()
        Me.lbl_info1_AddExtApps = New System.Windows.Forms.Label()
        Me.lbl_main_AddExtApps = New System.Windows.Forms.Label()
        Me.btn_AddExtApps_Next = New System.Windows.Forms.Button()
        Me.TabOneCAD = New System.Windows.Forms.TabPage()
        Me.btn_oneCAD_Prev = New System.Windows.Forms.Button()
        Me.btn_oneCAD_Next = New System.Windows.Forms.Button()
        Me.rtb_info1_oneCAD = New MelroLiaRichTextBox()
        Me.rtb_main_oneCAD = New MelroLiaRichTextBox()
        Me.TabTwoCAD = New System.Windows.Forms.TabPage()
        Me.lbl_cad7_twoCAD = New System.Windows.Forms.Label()
        Me.cb_cad7_twoCAD = New System.Windows.Forms.CheckBox()
        Me.lbl_cad6_twoCAD = New System.Windows.Forms.Label()
        Me.lbl_cad5_twoCAD = New System.Windows.Forms.Label()
        Me.cb_cad6_twoCAD = New System.Windows.Forms.CheckBox()
        Me.cb_cad5_twoCAD = New System.Windows.Forms.CheckBox()
        Me.lbl_cad4_twoCAD = New System.Windows.Forms.Label()
        Me.lbl_cad3_twoCAD = New System.Windows.Forms.Label()
        Me.cb_cad4_twoCAD = New System.Windows.Forms.CheckBox()
        Me.cb_cad3_twoCAD = New System.Windows.Forms.CheckBox()
        Me.lbl_main_twoCAD = New System.Windows.Forms.Label()
        Me.rtb_errInfo_twoCAD = New System.Windows.Forms.Label()
        Me.lbl_cad2_twoCAD = New System.Windows.Forms.Label()
        Me.cb_cad2_twoCAD = New System.Windows.Forms.CheckBox()
        Me.lbl_info1_twoCAD = New System.Windows.Forms.Label()
        Me.lbl_cad1_twoCAD = New System.Windows.Forms.Label()
        Me.cb_cad1_twoCAD = New System.Windows.Forms.CheckBox()
        Me.lbl_cad0_twoCAD = New System.Windows.Forms.Label()
        Me.cb_cad0_twoCAD = New System.Windows.Forms.CheckBox()
        Me.btn_twoCAD_Prev = New System.Windows.Forms.Button()
        Me.btn_twoCAD_Next = New System.Windows.Forms.Button()
        Me.TabErrInfo = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_manualInstInfo = New System.Windows.Forms.Label()
        Me.rtb_info2_errInfo = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lbl_errInfo_4_Close_noResize = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_errInfo_3_Close_noResize = New System.Windows.Forms.Label()
        Me.rtb_info1_errInfo = New System.Windows.Forms.Label()
        Me.rtb_main_errInfo = New System.Windows.Forms.Label()
        Me.lbl_mainRed_errInfo = New System.Windows.Forms.Label()
        Me.lbl_info3_errInfo = New System.Windows.Forms.Label()
        Me.btn_errInfo_Close = New System.Windows.Forms.Button()
        Me.TabChoseAction = New System.Windows.Forms.TabPage()
        Me.btn_addExtApps_ChoseAction = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rb_bindToCad_ChoseAction = New System.Windows.Forms.RadioButton()
        Me.rb_instlMelroLia_ChoseAction = New System.Windows.Forms.RadioButton()
        Me.rb_cleanInstal_choseAction = New System.Windows.Forms.RadioButton()
        Me.rb_updateMelroLia_choseAction = New System.Windows.Forms.RadioButton()
        Me.cb_saveCnfFile_choseAction = New System.Windows.Forms.CheckBox()
        Me.btn_ChoseAction_Prev = New System.Windows.Forms.Button()
        Me.btn_ChoseAction_Next = New System.Windows.Forms.Button()
        Me.rtb_main_ChoseAction = New MelroLiaRichTextBox()
        Me.Tab_1_Lic = New System.Windows.Forms.TabPage()
        Me.lbl_Lic_top = New System.Windows.Forms.Label()
        Me.lbl_lic_2 = New System.Windows.Forms.Label()
        Me.rtb_licStr = New System.Windows.Forms.RichTextBox()
        Me.btn_lic_Prev = New System.Windows.Forms.Button()
        Me.btn_lic_next = New System.Windows.Forms.Button()
        Me.rb_lic_NoAccept = New System.Windows.Forms.RadioButton()
        Me.rb_lic_accept = New System.Windows.Forms.RadioButton()
        Me.rtb_lic_1 = New MelroLiaRichTextBox()
        Me.Tab_0_Intro = New System.Windows.Forms.TabPage()
        Me.lbl_intro_1 = New System.Windows.Forms.Label()
        Me.lbl_Intro_top = New System.Windows.Forms.Label()
        Me.pb_tabIntro_Sign = New System.Windows.Forms.PictureBox()
        Me.lbl_InstVer = New System.Windows.Forms.Label()
        Me.lbl_main_Intro = New System.Windows.Forms.Label()
        Me.lbl_tabIntro_ErInfo = New System.Windows.Forms.Label()
        Me.lbl_Beta = New System.Windows.Forms.Label()
        Me.t_testInfo_intro = New System.Windows.Forms.TextBox()
        Me.lnk_www_Intro = New System.Windows.Forms.LinkLabel()
        Me.btn_Intro_Next = New System.Windows.Forms.Button()
        Me.lbl_tabIntro_tlo = New System.Windows.Forms.Label()
        Me.mainTabLabel = New System.Windows.Forms.TabControl()
        Me.TabFinish = New System.Windows.Forms.TabPage()
        Me.rtb_ErrInfo_TabFinish = New MelroLiaRichTextBox()
        Me.lbl_info2_TabFinish = New System.Windows.Forms.Label()
        Me.lbl_info1_TabFinish = New System.Windows.Forms.Label()
        Me.pb_picBox_TabFinish = New System.Windows.Forms.PictureBox()
        Me.btn_TabFinish_END_no_restart = New System.Windows.Forms.Button()
        Me.lbl_tlo_TabFinish = New System.Windows.Forms.Label()
        Me.rtb_betaInfo_TabFinish = New MelroLiaRichTextBox()
        Me.rtb_main_TabFinish = New MelroLiaRichTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.pb_intro_langPL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_intro_langGB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabInstall.SuspendLayout()
        Me.TabConfirm.SuspendLayout()
        Me.TabSetCnfData.SuspendLayout()
        CType(Me.pb_errPic_setCnfData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabChoosePack.SuspendLayout()
        Me.TabSetFldr.SuspendLayout()
        CType(Me.pb_errImg_setFldr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAddExtApps.SuspendLayout()
        Me.TabOneCAD.SuspendLayout()
        Me.TabTwoCAD.SuspendLayout()
        Me.TabErrInfo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabChoseAction.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Tab_1_Lic.SuspendLayout()
        Me.Tab_0_Intro.SuspendLayout()
        CType(Me.pb_tabIntro_Sign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mainTabLabel.SuspendLayout()
        Me.TabFinish.SuspendLayout()
        CType(Me.pb_picBox_TabFinish, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_fldrPath_setCnfData
        '
        resources.ApplyResources(Me.lbl_fldrPath_setCnfData, "lbl_fldrPath_setCnfData")
        Me.lbl_fldrPath_setCnfData.BackColor = System.Drawing.Color.Transparent
        Me.lbl_fldrPath_setCnfData.ForeColor = System.Drawing.Color.Red
        Me.lbl_fldrPath_setCnfData.Name = "lbl_fldrPath_setCnfData"
        Me.ToolTip1.SetToolTip(Me.lbl_fldrPath_setCnfData, resources.GetString("lbl_fldrPath_setCnfData.ToolTip"))
        '
        'cb_WarAn_choosePack
        '
        resources.ApplyResources(Me.cb_WarAn_choosePack, "cb_WarAn_choosePack")
        Me.cb_WarAn_choosePack.BackColor = System.Drawing.Color.Transparent
        Me.cb_WarAn_choosePack.ForeColor = System.Drawing.Color.Black
        Me.cb_WarAn_choosePack.Name = "cb_WarAn_choosePack"
        Me.ToolTip1.SetToolTip(Me.cb_WarAn_choosePack, resources.GetString("cb_WarAn_choosePack.ToolTip"))
        Me.cb_WarAn_choosePack.UseVisualStyleBackColor = False
        '
        'lbl_cleanInstal_choseAction
        '
        resources.ApplyResources(Me.lbl_cleanInstal_choseAction, "lbl_cleanInstal_choseAction")
        Me.lbl_cleanInstal_choseAction.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cleanInstal_choseAction.ForeColor = System.Drawing.Color.Black
        Me.lbl_cleanInstal_choseAction.Name = "lbl_cleanInstal_choseAction"
        Me.ToolTip1.SetToolTip(Me.lbl_cleanInstal_choseAction, resources.GetString("lbl_cleanInstal_choseAction.ToolTip"))
        '
        'lbl_updateMelroLia_choseAction
        '
        resources.ApplyResources(Me.lbl_updateMelroLia_choseAction, "lbl_updateMelroLia_choseAction")
        Me.lbl_updateMelroLia_choseAction.BackColor = System.Drawing.Color.Transparent
        Me.lbl_updateMelroLia_choseAction.ForeColor = System.Drawing.Color.Black
        Me.lbl_updateMelroLia_choseAction.Name = "lbl_updateMelroLia_choseAction"
        Me.ToolTip1.SetToolTip(Me.lbl_updateMelroLia_choseAction, resources.GetString("lbl_updateMelroLia_choseAction.ToolTip"))
        '
        'lbl_bindToCad_ChoseAction
        '
        resources.ApplyResources(Me.lbl_bindToCad_ChoseAction, "lbl_bindToCad_ChoseAction")
        Me.lbl_bindToCad_ChoseAction.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bindToCad_ChoseAction.ForeColor = System.Drawing.Color.Black
        Me.lbl_bindToCad_ChoseAction.Name = "lbl_bindToCad_ChoseAction"
        Me.ToolTip1.SetToolTip(Me.lbl_bindToCad_ChoseAction, resources.GetString("lbl_bindToCad_ChoseAction.ToolTip"))
        '
        'lbl_info1_ChoseAction
        '
        resources.ApplyResources(Me.lbl_info1_ChoseAction, "lbl_info1_ChoseAction")
        Me.lbl_info1_ChoseAction.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info1_ChoseAction.ForeColor = System.Drawing.Color.Black
        Me.lbl_info1_ChoseAction.Name = "lbl_info1_ChoseAction"
        Me.ToolTip1.SetToolTip(Me.lbl_info1_ChoseAction, resources.GetString("lbl_info1_ChoseAction.ToolTip"))
        '
        'pb_intro_langPL
        '
        Me.pb_intro_langPL.BackColor = System.Drawing.Color.Transparent
        Me.pb_intro_langPL.BackgroundImage = My.Resources.Resources.pl
        resources.ApplyResources(Me.pb_intro_langPL, "pb_intro_langPL")
        Me.pb_intro_langPL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_intro_langPL.Name = "pb_intro_langPL"
        Me.pb_intro_langPL.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pb_intro_langPL, resources.GetString("pb_intro_langPL.ToolTip"))
        '
        'pb_intro_langGB
        '
        Me.pb_intro_langGB.BackColor = System.Drawing.Color.Transparent
        Me.pb_intro_langGB.BackgroundImage = My.Resources.Resources.gb
        resources.ApplyResources(Me.pb_intro_langGB, "pb_intro_langGB")
        Me.pb_intro_langGB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_intro_langGB.Name = "pb_intro_langGB"
        Me.pb_intro_langGB.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pb_intro_langGB, resources.GetString("pb_intro_langGB.ToolTip"))
        '
        'lbl_saveCnfFile_choseAction
        '
        resources.ApplyResources(Me.lbl_saveCnfFile_choseAction, "lbl_saveCnfFile_choseAction")
        Me.lbl_saveCnfFile_choseAction.BackColor = System.Drawing.Color.Transparent
        Me.lbl_saveCnfFile_choseAction.ForeColor = System.Drawing.Color.Black
        Me.lbl_saveCnfFile_choseAction.Name = "lbl_saveCnfFile_choseAction"
        '
        'lbl_addExtApps_ChoseAction
        '
        resources.ApplyResources(Me.lbl_addExtApps_ChoseAction, "lbl_addExtApps_ChoseAction")
        Me.lbl_addExtApps_ChoseAction.BackColor = System.Drawing.Color.Transparent
        Me.lbl_addExtApps_ChoseAction.ForeColor = System.Drawing.Color.Black
        Me.lbl_addExtApps_ChoseAction.Name = "lbl_addExtApps_ChoseAction"
        '
        'lbl_instlMelroLia_ChoseAction
        '
        resources.ApplyResources(Me.lbl_instlMelroLia_ChoseAction, "lbl_instlMelroLia_ChoseAction")
        Me.lbl_instlMelroLia_ChoseAction.BackColor = System.Drawing.Color.Transparent
        Me.lbl_instlMelroLia_ChoseAction.ForeColor = System.Drawing.Color.Black
        Me.lbl_instlMelroLia_ChoseAction.Name = "lbl_instlMelroLia_ChoseAction"
        '
        'lbl_addExtApps_AddExtApps
        '
        resources.ApplyResources(Me.lbl_addExtApps_AddExtApps, "lbl_addExtApps_AddExtApps")
        Me.lbl_addExtApps_AddExtApps.BackColor = System.Drawing.Color.Transparent
        Me.lbl_addExtApps_AddExtApps.ForeColor = System.Drawing.Color.Black
        Me.lbl_addExtApps_AddExtApps.Name = "lbl_addExtApps_AddExtApps"
        '
        'TabInstall
        '
        Me.TabInstall.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabInstall, "TabInstall")
        Me.TabInstall.Controls.Add(Me.lbl_info2_Instal)
        Me.TabInstall.Controls.Add(Me.lbl_info1_Instal)
        Me.TabInstall.Controls.Add(Me.ProgressBar1)
        Me.TabInstall.Controls.Add(Me.rtb_main_Instal)
        Me.TabInstall.Name = "TabInstall"
        '
        'lbl_info2_Instal
        '
        resources.ApplyResources(Me.lbl_info2_Instal, "lbl_info2_Instal")
        Me.lbl_info2_Instal.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info2_Instal.ForeColor = System.Drawing.Color.Black
        Me.lbl_info2_Instal.Name = "lbl_info2_Instal"
        '
        'lbl_info1_Instal
        '
        resources.ApplyResources(Me.lbl_info1_Instal, "lbl_info1_Instal")
        Me.lbl_info1_Instal.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info1_Instal.ForeColor = System.Drawing.Color.Black
        Me.lbl_info1_Instal.Name = "lbl_info1_Instal"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Gold
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'rtb_main_Instal
        '
        Me.rtb_main_Instal.BackColor = System.Drawing.Color.Black
        Me.rtb_main_Instal.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_main_Instal, "rtb_main_Instal")
        Me.rtb_main_Instal.ForeColor = System.Drawing.Color.Red
        Me.rtb_main_Instal.Name = "rtb_main_Instal"
        Me.rtb_main_Instal.ReadOnly = True
        Me.rtb_main_Instal.TabStop = False
        '
        'TabConfirm
        '
        Me.TabConfirm.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabConfirm, "TabConfirm")
        Me.TabConfirm.Controls.Add(Me.Label2)
        Me.TabConfirm.Controls.Add(Me.rtb_treeView_Confirm)
        Me.TabConfirm.Controls.Add(Me.btn_Confirm_Prev)
        Me.TabConfirm.Controls.Add(Me.btn_Confirm_Next)
        Me.TabConfirm.Controls.Add(Me.rtb_main_Confirm)
        Me.TabConfirm.Name = "TabConfirm"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'rtb_treeView_Confirm
        '
        Me.rtb_treeView_Confirm.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.rtb_treeView_Confirm, "rtb_treeView_Confirm")
        Me.rtb_treeView_Confirm.Name = "rtb_treeView_Confirm"
        Me.rtb_treeView_Confirm.Text = My.Resources.Statements.String42
        '
        'btn_Confirm_Prev
        '
        resources.ApplyResources(Me.btn_Confirm_Prev, "btn_Confirm_Prev")
        Me.btn_Confirm_Prev.Name = "btn_Confirm_Prev"
        Me.btn_Confirm_Prev.UseVisualStyleBackColor = True
        '
        'btn_Confirm_Next
        '
        resources.ApplyResources(Me.btn_Confirm_Next, "btn_Confirm_Next")
        Me.btn_Confirm_Next.Name = "btn_Confirm_Next"
        Me.btn_Confirm_Next.UseVisualStyleBackColor = True
        '
        'rtb_main_Confirm
        '
        Me.rtb_main_Confirm.BackColor = System.Drawing.Color.Black
        Me.rtb_main_Confirm.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_main_Confirm, "rtb_main_Confirm")
        Me.rtb_main_Confirm.ForeColor = System.Drawing.Color.Red
        Me.rtb_main_Confirm.Name = "rtb_main_Confirm"
        Me.rtb_main_Confirm.ReadOnly = True
        Me.rtb_main_Confirm.TabStop = False
        '
        'TabSetCnfData
        '
        Me.TabSetCnfData.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabSetCnfData, "TabSetCnfData")
        Me.TabSetCnfData.Controls.Add(Me.lbl_info1_setCnfData)
        Me.TabSetCnfData.Controls.Add(Me.lbl_errInfo_setCnfData)
        Me.TabSetCnfData.Controls.Add(Me.pb_errPic_setCnfData)
        Me.TabSetCnfData.Controls.Add(Me.btn_setFlrd_setCnfData)
        Me.TabSetCnfData.Controls.Add(Me.lbl_fldrPath_setCnfData)
        Me.TabSetCnfData.Controls.Add(Me.lbl_fldr_setCnfData)
        Me.TabSetCnfData.Controls.Add(Me.btn_setCnfData_Prev)
        Me.TabSetCnfData.Controls.Add(Me.btn_setCnfData_Next)
        Me.TabSetCnfData.Controls.Add(Me.lbl_tlo_setCnfData)
        Me.TabSetCnfData.Controls.Add(Me.rtb_main_setCnfData)
        Me.TabSetCnfData.Name = "TabSetCnfData"
        '
        'lbl_info1_setCnfData
        '
        resources.ApplyResources(Me.lbl_info1_setCnfData, "lbl_info1_setCnfData")
        Me.lbl_info1_setCnfData.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info1_setCnfData.ForeColor = System.Drawing.Color.Black
        Me.lbl_info1_setCnfData.Name = "lbl_info1_setCnfData"
        '
        'lbl_errInfo_setCnfData
        '
        resources.ApplyResources(Me.lbl_errInfo_setCnfData, "lbl_errInfo_setCnfData")
        Me.lbl_errInfo_setCnfData.BackColor = System.Drawing.Color.Gold
        Me.lbl_errInfo_setCnfData.ForeColor = System.Drawing.Color.Black
        Me.lbl_errInfo_setCnfData.Name = "lbl_errInfo_setCnfData"
        '
        'pb_errPic_setCnfData
        '
        Me.pb_errPic_setCnfData.BackColor = System.Drawing.Color.Gold
        resources.ApplyResources(Me.pb_errPic_setCnfData, "pb_errPic_setCnfData")
        Me.pb_errPic_setCnfData.Image = My.Resources.Resources.warning
        Me.pb_errPic_setCnfData.Name = "pb_errPic_setCnfData"
        Me.pb_errPic_setCnfData.TabStop = False
        '
        'btn_setFlrd_setCnfData
        '
        resources.ApplyResources(Me.btn_setFlrd_setCnfData, "btn_setFlrd_setCnfData")
        Me.btn_setFlrd_setCnfData.Name = "btn_setFlrd_setCnfData"
        Me.btn_setFlrd_setCnfData.UseVisualStyleBackColor = True
        '
        'lbl_fldr_setCnfData
        '
        resources.ApplyResources(Me.lbl_fldr_setCnfData, "lbl_fldr_setCnfData")
        Me.lbl_fldr_setCnfData.BackColor = System.Drawing.Color.Transparent
        Me.lbl_fldr_setCnfData.ForeColor = System.Drawing.Color.Black
        Me.lbl_fldr_setCnfData.Name = "lbl_fldr_setCnfData"
        '
        'btn_setCnfData_Prev
        '
        resources.ApplyResources(Me.btn_setCnfData_Prev, "btn_setCnfData_Prev")
        Me.btn_setCnfData_Prev.Name = "btn_setCnfData_Prev"
        Me.btn_setCnfData_Prev.UseVisualStyleBackColor = True
        '
        'btn_setCnfData_Next
        '
        resources.ApplyResources(Me.btn_setCnfData_Next, "btn_setCnfData_Next")
        Me.btn_setCnfData_Next.Name = "btn_setCnfData_Next"
        Me.btn_setCnfData_Next.UseVisualStyleBackColor = True
        '
        'lbl_tlo_setCnfData
        '
        resources.ApplyResources(Me.lbl_tlo_setCnfData, "lbl_tlo_setCnfData")
        Me.lbl_tlo_setCnfData.BackColor = System.Drawing.Color.Gold
        Me.lbl_tlo_setCnfData.Name = "lbl_tlo_setCnfData"
        '
        'rtb_main_setCnfData
        '
        Me.rtb_main_setCnfData.BackColor = System.Drawing.Color.Black
        Me.rtb_main_setCnfData.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_main_setCnfData, "rtb_main_setCnfData")
        Me.rtb_main_setCnfData.ForeColor = System.Drawing.Color.Red
        Me.rtb_main_setCnfData.Name = "rtb_main_setCnfData"
        Me.rtb_main_setCnfData.ReadOnly = True
        Me.rtb_main_setCnfData.TabStop = False
        '
        'TabChoosePack
        '
        Me.TabChoosePack.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabChoosePack, "TabChoosePack")
        Me.TabChoosePack.Controls.Add(Me.lbl_info1_choosePack)
        Me.TabChoosePack.Controls.Add(Me.cb_GeekOn_choosePack)
        Me.TabChoosePack.Controls.Add(Me.cb_WarAn_choosePack)
        Me.TabChoosePack.Controls.Add(Me.btn_choosePack_Prev)
        Me.TabChoosePack.Controls.Add(Me.btn_choosePack_Next)
        Me.TabChoosePack.Controls.Add(Me.rtb_errInfo2_choosePack)
        Me.TabChoosePack.Controls.Add(Me.rtb_errInfo1_choosePack)
        Me.TabChoosePack.Controls.Add(Me.rtb_main_choosePack)
        Me.TabChoosePack.Name = "TabChoosePack"
        '
        'lbl_info1_choosePack
        '
        resources.ApplyResources(Me.lbl_info1_choosePack, "lbl_info1_choosePack")
        Me.lbl_info1_choosePack.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info1_choosePack.ForeColor = System.Drawing.Color.Black
        Me.lbl_info1_choosePack.Name = "lbl_info1_choosePack"
        '
        'cb_GeekOn_choosePack
        '
        resources.ApplyResources(Me.cb_GeekOn_choosePack, "cb_GeekOn_choosePack")
        Me.cb_GeekOn_choosePack.ForeColor = System.Drawing.Color.Black
        Me.cb_GeekOn_choosePack.Name = "cb_GeekOn_choosePack"
        Me.cb_GeekOn_choosePack.Tag = My.Resources.Statements.String42
        Me.cb_GeekOn_choosePack.UseVisualStyleBackColor = True
        '
        'btn_choosePack_Prev
        '
        resources.ApplyResources(Me.btn_choosePack_Prev, "btn_choosePack_Prev")
        Me.btn_choosePack_Prev.Name = "btn_choosePack_Prev"
        Me.btn_choosePack_Prev.UseVisualStyleBackColor = True
        '
        'btn_choosePack_Next
        '
        resources.ApplyResources(Me.btn_choosePack_Next, "btn_choosePack_Next")
        Me.btn_choosePack_Next.Name = "btn_choosePack_Next"
        Me.btn_choosePack_Next.UseVisualStyleBackColor = True
        '
        'rtb_errInfo2_choosePack
        '
        Me.rtb_errInfo2_choosePack.BackColor = System.Drawing.Color.Black
        Me.rtb_errInfo2_choosePack.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_errInfo2_choosePack, "rtb_errInfo2_choosePack")
        Me.rtb_errInfo2_choosePack.ForeColor = System.Drawing.Color.Red
        Me.rtb_errInfo2_choosePack.Name = "rtb_errInfo2_choosePack"
        Me.rtb_errInfo2_choosePack.TabStop = False
        '
        'rtb_errInfo1_choosePack
        '
        Me.rtb_errInfo1_choosePack.BackColor = System.Drawing.Color.Black
        Me.rtb_errInfo1_choosePack.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_errInfo1_choosePack, "rtb_errInfo1_choosePack")
        Me.rtb_errInfo1_choosePack.ForeColor = System.Drawing.Color.Red
        Me.rtb_errInfo1_choosePack.Name = "rtb_errInfo1_choosePack"
        Me.rtb_errInfo1_choosePack.TabStop = False
        '
        'rtb_main_choosePack
        '
        Me.rtb_main_choosePack.BackColor = System.Drawing.Color.Black
        Me.rtb_main_choosePack.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_main_choosePack, "rtb_main_choosePack")
        Me.rtb_main_choosePack.ForeColor = System.Drawing.Color.Red
        Me.rtb_main_choosePack.Name = "rtb_main_choosePack"
        Me.rtb_main_choosePack.ReadOnly = True
        Me.rtb_main_choosePack.TabStop = False
        '
        'TabSetFldr
        '
        Me.TabSetFldr.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabSetFldr, "TabSetFldr")
        Me.TabSetFldr.Controls.Add(Me.lbl_errInfo_setFldr)
        Me.TabSetFldr.Controls.Add(Me.lbl_info1_setFldr)
        Me.TabSetFldr.Controls.Add(Me.pb_errImg_setFldr)
        Me.TabSetFldr.Controls.Add(Me.btn_ChoseFldr_setFldr)
        Me.TabSetFldr.Controls.Add(Me.dirLbl_setFldr)
        Me.TabSetFldr.Controls.Add(Me.lbl_2_3)
        Me.TabSetFldr.Controls.Add(Me.btn_setFldr_Prev)
        Me.TabSetFldr.Controls.Add(Me.btn_setFldr_Next)
        Me.TabSetFldr.Controls.Add(Me.lbl_tlo_setFldr)
        Me.TabSetFldr.Controls.Add(Me.rtb_main_setFldr)
        Me.TabSetFldr.Name = "TabSetFldr"
        '
        'lbl_errInfo_setFldr
        '
        resources.ApplyResources(Me.lbl_errInfo_setFldr, "lbl_errInfo_setFldr")
        Me.lbl_errInfo_setFldr.BackColor = System.Drawing.Color.Gold
        Me.lbl_errInfo_setFldr.ForeColor = System.Drawing.Color.Black
        Me.lbl_errInfo_setFldr.Name = "lbl_errInfo_setFldr"
        '
        'lbl_info1_setFldr
        '
        resources.ApplyResources(Me.lbl_info1_setFldr, "lbl_info1_setFldr")
        Me.lbl_info1_setFldr.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info1_setFldr.ForeColor = System.Drawing.Color.Black
        Me.lbl_info1_setFldr.Name = "lbl_info1_setFldr"
        '
        'pb_errImg_setFldr
        '
        Me.pb_errImg_setFldr.BackColor = System.Drawing.Color.Gold
        resources.ApplyResources(Me.pb_errImg_setFldr, "pb_errImg_setFldr")
        Me.pb_errImg_setFldr.Image = My.Resources.Resources.warning
        Me.pb_errImg_setFldr.Name = "pb_errImg_setFldr"
        Me.pb_errImg_setFldr.TabStop = False
        '
        'btn_ChoseFldr_setFldr
        '
        resources.ApplyResources(Me.btn_ChoseFldr_setFldr, "btn_ChoseFldr_setFldr")
        Me.btn_ChoseFldr_setFldr.Name = "btn_ChoseFldr_setFldr"
        Me.btn_ChoseFldr_setFldr.UseVisualStyleBackColor = True
        '
        'dirLbl_setFldr
        '
        resources.ApplyResources(Me.dirLbl_setFldr, "dirLbl_setFldr")
        Me.dirLbl_setFldr.BackColor = System.Drawing.Color.Transparent
        Me.dirLbl_setFldr.ForeColor = System.Drawing.Color.Red
        Me.dirLbl_setFldr.Name = "dirLbl_setFldr"
        '
        'lbl_2_3
        '
        resources.ApplyResources(Me.lbl_2_3, "lbl_2_3")
        Me.lbl_2_3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_2_3.ForeColor = System.Drawing.Color.Black
        Me.lbl_2_3.Name = "lbl_2_3"
        '
        'btn_setFldr_Prev
        '
        resources.ApplyResources(Me.btn_setFldr_Prev, "btn_setFldr_Prev")
        Me.btn_setFldr_Prev.Name = "btn_setFldr_Prev"
        Me.btn_setFldr_Prev.UseVisualStyleBackColor = True
        '
        'btn_setFldr_Next
        '
        resources.ApplyResources(Me.btn_setFldr_Next, "btn_setFldr_Next")
        Me.btn_setFldr_Next.Name = "btn_setFldr_Next"
        Me.btn_setFldr_Next.UseVisualStyleBackColor = True
        '
        'lbl_tlo_setFldr
        '
        resources.ApplyResources(Me.lbl_tlo_setFldr, "lbl_tlo_setFldr")
        Me.lbl_tlo_setFldr.BackColor = System.Drawing.Color.Gold
        Me.lbl_tlo_setFldr.Name = "lbl_tlo_setFldr"
        '
        'rtb_main_setFldr
        '
        Me.rtb_main_setFldr.BackColor = System.Drawing.Color.Black
        Me.rtb_main_setFldr.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_main_setFldr, "rtb_main_setFldr")
        Me.rtb_main_setFldr.ForeColor = System.Drawing.Color.Red
        Me.rtb_main_setFldr.Name = "rtb_main_setFldr"
        Me.rtb_main_setFldr.ReadOnly = True
        Me.rtb_main_setFldr.TabStop = False
        '
        'TabAddExtApps
        '
        Me.TabAddExtApps.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabAddExtApps, "TabAddExtApps")
        Me.TabAddExtApps.Controls.Add(Me.lbl_addExtApps_AddExtApps)
        Me.TabAddExtApps.Controls.Add(Me.btn_addExtApps_AddExtApps)
        Me.TabAddExtApps.Controls.Add(Me.lbl_info1_AddExtApps)
        Me.TabAddExtApps.Controls.Add(Me.lbl_main_AddExtApps)
        Me.TabAddExtApps.Controls.Add(Me.btn_AddExtApps_Next)
        Me.TabAddExtApps.Name = "TabAddExtApps"
        '
        'btn_addExtApps_AddExtApps
        '
        resources.ApplyResources(Me.btn_addExtApps_AddExtApps, "btn_addExtApps_AddExtApps")
        Me.btn_addExtApps_AddExtApps.Name = "btn_addExtApps_AddExtApps"
        Me.btn_addExtApps_AddExtApps.UseVisualStyleBackColor = True
        '
        'lbl_info1_AddExtApps
        '
        resources.ApplyResources(Me.lbl_info1_AddExtApps, "lbl_info1_AddExtApps")
        Me.lbl_info1_AddExtApps.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info1_AddExtApps.ForeColor = System.Drawing.Color.Black
        Me.lbl_info1_AddExtApps.Name = "lbl_info1_AddExtApps"
        '
        'lbl_main_AddExtApps
        '
        resources.ApplyResources(Me.lbl_main_AddExtApps, "lbl_main_AddExtApps")
        Me.lbl_main_AddExtApps.BackColor = System.Drawing.Color.Transparent
        Me.lbl_main_AddExtApps.ForeColor = System.Drawing.Color.Red
        Me.lbl_main_AddExtApps.Name = "lbl_main_AddExtApps"
        '
        'btn_AddExtApps_Next
        '
        resources.ApplyResources(Me.btn_AddExtApps_Next, "btn_AddExtApps_Next")
        Me.btn_AddExtApps_Next.Name = "btn_AddExtApps_Next"
        Me.btn_AddExtApps_Next.UseVisualStyleBackColor = True
        '
        'TabOneCAD
        '
        Me.TabOneCAD.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabOneCAD, "TabOneCAD")
        Me.TabOneCAD.Controls.Add(Me.btn_oneCAD_Prev)
        Me.TabOneCAD.Controls.Add(Me.btn_oneCAD_Next)
        Me.TabOneCAD.Controls.Add(Me.rtb_info1_oneCAD)
        Me.TabOneCAD.Controls.Add(Me.rtb_main_oneCAD)
        Me.TabOneCAD.Name = "TabOneCAD"
        '
        'btn_oneCAD_Prev
        '
        resources.ApplyResources(Me.btn_oneCAD_Prev, "btn_oneCAD_Prev")
        Me.btn_oneCAD_Prev.Name = "btn_oneCAD_Prev"
        Me.btn_oneCAD_Prev.UseVisualStyleBackColor = True
        '
        'btn_oneCAD_Next
        '
        resources.ApplyResources(Me.btn_oneCAD_Next, "btn_oneCAD_Next")
        Me.btn_oneCAD_Next.Name = "btn_oneCAD_Next"
        Me.btn_oneCAD_Next.UseVisualStyleBackColor = True
        '
        'rtb_info1_oneCAD
        '
        Me.rtb_info1_oneCAD.BackColor = System.Drawing.Color.Black
        Me.rtb_info1_oneCAD.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_info1_oneCAD, "rtb_info1_oneCAD")
        Me.rtb_info1_oneCAD.ForeColor = System.Drawing.Color.Black
        Me.rtb_info1_oneCAD.Name = "rtb_info1_oneCAD"
        Me.rtb_info1_oneCAD.TabStop = False
        '
        'rtb_main_oneCAD
        '
        Me.rtb_main_oneCAD.BackColor = System.Drawing.Color.Black
        Me.rtb_main_oneCAD.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_main_oneCAD, "rtb_main_oneCAD")
        Me.rtb_main_oneCAD.ForeColor = System.Drawing.Color.Red
        Me.rtb_main_oneCAD.Name = "rtb_main_oneCAD"
        Me.rtb_main_oneCAD.ReadOnly = True
        Me.rtb_main_oneCAD.TabStop = False
        '
        'TabTwoCAD
        '
        Me.TabTwoCAD.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabTwoCAD, "TabTwoCAD")
        Me.TabTwoCAD.Controls.Add(Me.lbl_cad7_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.cb_cad7_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.lbl_cad6_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.lbl_cad5_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.cb_cad6_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.cb_cad5_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.lbl_cad4_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.lbl_cad3_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.cb_cad4_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.cb_cad3_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.lbl_main_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.rtb_errInfo_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.lbl_cad2_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.cb_cad2_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.lbl_info1_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.lbl_cad1_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.cb_cad1_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.lbl_cad0_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.cb_cad0_twoCAD)
        Me.TabTwoCAD.Controls.Add(Me.btn_twoCAD_Prev)
        Me.TabTwoCAD.Controls.Add(Me.btn_twoCAD_Next)
        Me.TabTwoCAD.Name = "TabTwoCAD"
        '
        'lbl_cad7_twoCAD
        '
        resources.ApplyResources(Me.lbl_cad7_twoCAD, "lbl_cad7_twoCAD")
        Me.lbl_cad7_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cad7_twoCAD.ForeColor = System.Drawing.Color.Black
        Me.lbl_cad7_twoCAD.Name = "lbl_cad7_twoCAD"
        '
        'cb_cad7_twoCAD
        '
        resources.ApplyResources(Me.cb_cad7_twoCAD, "cb_cad7_twoCAD")
        Me.cb_cad7_twoCAD.ForeColor = System.Drawing.Color.White
        Me.cb_cad7_twoCAD.Name = "cb_cad7_twoCAD"
        Me.cb_cad7_twoCAD.UseVisualStyleBackColor = True
        '
        'lbl_cad6_twoCAD
        '
        resources.ApplyResources(Me.lbl_cad6_twoCAD, "lbl_cad6_twoCAD")
        Me.lbl_cad6_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cad6_twoCAD.ForeColor = System.Drawing.Color.Black
        Me.lbl_cad6_twoCAD.Name = "lbl_cad6_twoCAD"
        '
        'lbl_cad5_twoCAD
        '
        resources.ApplyResources(Me.lbl_cad5_twoCAD, "lbl_cad5_twoCAD")
        Me.lbl_cad5_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cad5_twoCAD.ForeColor = System.Drawing.Color.Black
        Me.lbl_cad5_twoCAD.Name = "lbl_cad5_twoCAD"
        '
        'cb_cad6_twoCAD
        '
        resources.ApplyResources(Me.cb_cad6_twoCAD, "cb_cad6_twoCAD")
        Me.cb_cad6_twoCAD.ForeColor = System.Drawing.Color.White
        Me.cb_cad6_twoCAD.Name = "cb_cad6_twoCAD"
        Me.cb_cad6_twoCAD.UseVisualStyleBackColor = True
        '
        'cb_cad5_twoCAD
        '
        resources.ApplyResources(Me.cb_cad5_twoCAD, "cb_cad5_twoCAD")
        Me.cb_cad5_twoCAD.ForeColor = System.Drawing.Color.White
        Me.cb_cad5_twoCAD.Name = "cb_cad5_twoCAD"
        Me.cb_cad5_twoCAD.UseVisualStyleBackColor = True
        '
        'lbl_cad4_twoCAD
        '
        resources.ApplyResources(Me.lbl_cad4_twoCAD, "lbl_cad4_twoCAD")
        Me.lbl_cad4_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cad4_twoCAD.ForeColor = System.Drawing.Color.Black
        Me.lbl_cad4_twoCAD.Name = "lbl_cad4_twoCAD"
        '
        'lbl_cad3_twoCAD
        '
        resources.ApplyResources(Me.lbl_cad3_twoCAD, "lbl_cad3_twoCAD")
        Me.lbl_cad3_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cad3_twoCAD.ForeColor = System.Drawing.Color.Black
        Me.lbl_cad3_twoCAD.Name = "lbl_cad3_twoCAD"
        '
        'cb_cad4_twoCAD
        '
        resources.ApplyResources(Me.cb_cad4_twoCAD, "cb_cad4_twoCAD")
        Me.cb_cad4_twoCAD.ForeColor = System.Drawing.Color.White
        Me.cb_cad4_twoCAD.Name = "cb_cad4_twoCAD"
        Me.cb_cad4_twoCAD.UseVisualStyleBackColor = True
        '
        'cb_cad3_twoCAD
        '
        resources.ApplyResources(Me.cb_cad3_twoCAD, "cb_cad3_twoCAD")
        Me.cb_cad3_twoCAD.ForeColor = System.Drawing.Color.White
        Me.cb_cad3_twoCAD.Name = "cb_cad3_twoCAD"
        Me.cb_cad3_twoCAD.UseVisualStyleBackColor = True
        '
        'lbl_main_twoCAD
        '
        resources.ApplyResources(Me.lbl_main_twoCAD, "lbl_main_twoCAD")
        Me.lbl_main_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_main_twoCAD.ForeColor = System.Drawing.Color.Red
        Me.lbl_main_twoCAD.Name = "lbl_main_twoCAD"
        '
        'rtb_errInfo_twoCAD
        '
        resources.ApplyResources(Me.rtb_errInfo_twoCAD, "rtb_errInfo_twoCAD")
        Me.rtb_errInfo_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.rtb_errInfo_twoCAD.ForeColor = System.Drawing.Color.Red
        Me.rtb_errInfo_twoCAD.Name = "rtb_errInfo_twoCAD"
        '
        'lbl_cad2_twoCAD
        '
        resources.ApplyResources(Me.lbl_cad2_twoCAD, "lbl_cad2_twoCAD")
        Me.lbl_cad2_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cad2_twoCAD.ForeColor = System.Drawing.Color.Black
        Me.lbl_cad2_twoCAD.Name = "lbl_cad2_twoCAD"
        '
        'cb_cad2_twoCAD
        '
        resources.ApplyResources(Me.cb_cad2_twoCAD, "cb_cad2_twoCAD")
        Me.cb_cad2_twoCAD.ForeColor = System.Drawing.Color.White
        Me.cb_cad2_twoCAD.Name = "cb_cad2_twoCAD"
        Me.cb_cad2_twoCAD.UseVisualStyleBackColor = True
        '
        'lbl_info1_twoCAD
        '
        resources.ApplyResources(Me.lbl_info1_twoCAD, "lbl_info1_twoCAD")
        Me.lbl_info1_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info1_twoCAD.ForeColor = System.Drawing.Color.Black
        Me.lbl_info1_twoCAD.Name = "lbl_info1_twoCAD"
        '
        'lbl_cad1_twoCAD
        '
        resources.ApplyResources(Me.lbl_cad1_twoCAD, "lbl_cad1_twoCAD")
        Me.lbl_cad1_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cad1_twoCAD.ForeColor = System.Drawing.Color.Black
        Me.lbl_cad1_twoCAD.Name = "lbl_cad1_twoCAD"
        '
        'cb_cad1_twoCAD
        '
        resources.ApplyResources(Me.cb_cad1_twoCAD, "cb_cad1_twoCAD")
        Me.cb_cad1_twoCAD.ForeColor = System.Drawing.Color.White
        Me.cb_cad1_twoCAD.Name = "cb_cad1_twoCAD"
        Me.cb_cad1_twoCAD.UseVisualStyleBackColor = True
        '
        'lbl_cad0_twoCAD
        '
        resources.ApplyResources(Me.lbl_cad0_twoCAD, "lbl_cad0_twoCAD")
        Me.lbl_cad0_twoCAD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cad0_twoCAD.ForeColor = System.Drawing.Color.Black
        Me.lbl_cad0_twoCAD.Name = "lbl_cad0_twoCAD"
        '
        'cb_cad0_twoCAD
        '
        resources.ApplyResources(Me.cb_cad0_twoCAD, "cb_cad0_twoCAD")
        Me.cb_cad0_twoCAD.ForeColor = System.Drawing.Color.White
        Me.cb_cad0_twoCAD.Name = "cb_cad0_twoCAD"
        Me.cb_cad0_twoCAD.UseVisualStyleBackColor = True
        '
        'btn_twoCAD_Prev
        '
        resources.ApplyResources(Me.btn_twoCAD_Prev, "btn_twoCAD_Prev")
        Me.btn_twoCAD_Prev.Name = "btn_twoCAD_Prev"
        Me.btn_twoCAD_Prev.UseVisualStyleBackColor = True
        '
        'btn_twoCAD_Next
        '
        resources.ApplyResources(Me.btn_twoCAD_Next, "btn_twoCAD_Next")
        Me.btn_twoCAD_Next.Name = "btn_twoCAD_Next"
        Me.btn_twoCAD_Next.UseVisualStyleBackColor = True
        '
        'TabErrInfo
        '
        Me.TabErrInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabErrInfo, "TabErrInfo")
        Me.TabErrInfo.Controls.Add(Me.PictureBox1)
        Me.TabErrInfo.Controls.Add(Me.lbl_manualInstInfo)
        Me.TabErrInfo.Controls.Add(Me.rtb_info2_errInfo)
        Me.TabErrInfo.Controls.Add(Me.Panel4)
        Me.TabErrInfo.Controls.Add(Me.rtb_info1_errInfo)
        Me.TabErrInfo.Controls.Add(Me.rtb_main_errInfo)
        Me.TabErrInfo.Controls.Add(Me.lbl_mainRed_errInfo)
        Me.TabErrInfo.Controls.Add(Me.lbl_info3_errInfo)
        Me.TabErrInfo.Controls.Add(Me.btn_errInfo_Close)
        Me.TabErrInfo.Name = "TabErrInfo"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.pdfIco
        Me.PictureBox1.ErrorImage = My.Resources.Resources.pdfIco
        Me.PictureBox1.Image = My.Resources.Resources.pdfIco
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lbl_manualInstInfo
        '
        resources.ApplyResources(Me.lbl_manualInstInfo, "lbl_manualInstInfo")
        Me.lbl_manualInstInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_manualInstInfo.ForeColor = System.Drawing.Color.Black
        Me.lbl_manualInstInfo.Name = "lbl_manualInstInfo"
        '
        'rtb_info2_errInfo
        '
        resources.ApplyResources(Me.rtb_info2_errInfo, "rtb_info2_errInfo")
        Me.rtb_info2_errInfo.BackColor = System.Drawing.Color.Transparent
        Me.rtb_info2_errInfo.ForeColor = System.Drawing.Color.Black
        Me.rtb_info2_errInfo.Name = "rtb_info2_errInfo"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.lbl_errInfo_4_Close_noResize)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.lbl_errInfo_3_Close_noResize)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'lbl_errInfo_4_Close_noResize
        '
        resources.ApplyResources(Me.lbl_errInfo_4_Close_noResize, "lbl_errInfo_4_Close_noResize")
        Me.lbl_errInfo_4_Close_noResize.BackColor = System.Drawing.Color.Transparent
        Me.lbl_errInfo_4_Close_noResize.ForeColor = System.Drawing.Color.Black
        Me.lbl_errInfo_4_Close_noResize.Name = "lbl_errInfo_4_Close_noResize"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'lbl_errInfo_3_Close_noResize
        '
        resources.ApplyResources(Me.lbl_errInfo_3_Close_noResize, "lbl_errInfo_3_Close_noResize")
        Me.lbl_errInfo_3_Close_noResize.ForeColor = System.Drawing.Color.Red
        Me.lbl_errInfo_3_Close_noResize.Name = "lbl_errInfo_3_Close_noResize"
        '
        'rtb_info1_errInfo
        '
        resources.ApplyResources(Me.rtb_info1_errInfo, "rtb_info1_errInfo")
        Me.rtb_info1_errInfo.BackColor = System.Drawing.Color.Transparent
        Me.rtb_info1_errInfo.ForeColor = System.Drawing.Color.Black
        Me.rtb_info1_errInfo.Name = "rtb_info1_errInfo"
        '
        'rtb_main_errInfo
        '
        resources.ApplyResources(Me.rtb_main_errInfo, "rtb_main_errInfo")
        Me.rtb_main_errInfo.BackColor = System.Drawing.Color.Transparent
        Me.rtb_main_errInfo.ForeColor = System.Drawing.Color.Red
        Me.rtb_main_errInfo.Name = "rtb_main_errInfo"
        '
        'lbl_mainRed_errInfo
        '
        resources.ApplyResources(Me.lbl_mainRed_errInfo, "lbl_mainRed_errInfo")
        Me.lbl_mainRed_errInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_mainRed_errInfo.ForeColor = System.Drawing.Color.Red
        Me.lbl_mainRed_errInfo.Name = "lbl_mainRed_errInfo"
        '
        'lbl_info3_errInfo
        '
        resources.ApplyResources(Me.lbl_info3_errInfo, "lbl_info3_errInfo")
        Me.lbl_info3_errInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info3_errInfo.ForeColor = System.Drawing.Color.Red
        Me.lbl_info3_errInfo.Name = "lbl_info3_errInfo"
        '
        'btn_errInfo_Close
        '
        resources.ApplyResources(Me.btn_errInfo_Close, "btn_errInfo_Close")
        Me.btn_errInfo_Close.Name = "btn_errInfo_Close"
        Me.btn_errInfo_Close.UseVisualStyleBackColor = True
        '
        'TabChoseAction
        '
        Me.TabChoseAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabChoseAction, "TabChoseAction")
        Me.TabChoseAction.Controls.Add(Me.lbl_info1_ChoseAction)
        Me.TabChoseAction.Controls.Add(Me.lbl_addExtApps_ChoseAction)
        Me.TabChoseAction.Controls.Add(Me.btn_addExtApps_ChoseAction)
        Me.TabChoseAction.Controls.Add(Me.Panel2)
        Me.TabChoseAction.Controls.Add(Me.lbl_bindToCad_ChoseAction)
        Me.TabChoseAction.Controls.Add(Me.lbl_instlMelroLia_ChoseAction)
        Me.TabChoseAction.Controls.Add(Me.lbl_saveCnfFile_choseAction)
        Me.TabChoseAction.Controls.Add(Me.lbl_updateMelroLia_choseAction)
        Me.TabChoseAction.Controls.Add(Me.rb_cleanInstal_choseAction)
        Me.TabChoseAction.Controls.Add(Me.rb_updateMelroLia_choseAction)
        Me.TabChoseAction.Controls.Add(Me.cb_saveCnfFile_choseAction)
        Me.TabChoseAction.Controls.Add(Me.btn_ChoseAction_Prev)
        Me.TabChoseAction.Controls.Add(Me.btn_ChoseAction_Next)
        Me.TabChoseAction.Controls.Add(Me.lbl_cleanInstal_choseAction)
        Me.TabChoseAction.Controls.Add(Me.rtb_main_ChoseAction)
        Me.TabChoseAction.Name = "TabChoseAction"
        '
        'btn_addExtApps_ChoseAction
        '
        resources.ApplyResources(Me.btn_addExtApps_ChoseAction, "btn_addExtApps_ChoseAction")
        Me.btn_addExtApps_ChoseAction.Name = "btn_addExtApps_ChoseAction"
        Me.btn_addExtApps_ChoseAction.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.rb_bindToCad_ChoseAction)
        Me.Panel2.Controls.Add(Me.rb_instlMelroLia_ChoseAction)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'rb_bindToCad_ChoseAction
        '
        resources.ApplyResources(Me.rb_bindToCad_ChoseAction, "rb_bindToCad_ChoseAction")
        Me.rb_bindToCad_ChoseAction.BackColor = System.Drawing.Color.Transparent
        Me.rb_bindToCad_ChoseAction.ForeColor = System.Drawing.Color.Transparent
        Me.rb_bindToCad_ChoseAction.Name = "rb_bindToCad_ChoseAction"
        Me.rb_bindToCad_ChoseAction.UseVisualStyleBackColor = False
        '
        'rb_instlMelroLia_ChoseAction
        '
        resources.ApplyResources(Me.rb_instlMelroLia_ChoseAction, "rb_instlMelroLia_ChoseAction")
        Me.rb_instlMelroLia_ChoseAction.BackColor = System.Drawing.Color.Transparent
        Me.rb_instlMelroLia_ChoseAction.Checked = True
        Me.rb_instlMelroLia_ChoseAction.ForeColor = System.Drawing.Color.White
        Me.rb_instlMelroLia_ChoseAction.Name = "rb_instlMelroLia_ChoseAction"
        Me.rb_instlMelroLia_ChoseAction.TabStop = True
        Me.rb_instlMelroLia_ChoseAction.UseVisualStyleBackColor = False
        '
        'rb_cleanInstal_choseAction
        '
        resources.ApplyResources(Me.rb_cleanInstal_choseAction, "rb_cleanInstal_choseAction")
        Me.rb_cleanInstal_choseAction.BackColor = System.Drawing.Color.Transparent
        Me.rb_cleanInstal_choseAction.ForeColor = System.Drawing.Color.Transparent
        Me.rb_cleanInstal_choseAction.Name = "rb_cleanInstal_choseAction"
        Me.rb_cleanInstal_choseAction.UseVisualStyleBackColor = False
        '
        'rb_updateMelroLia_choseAction
        '
        resources.ApplyResources(Me.rb_updateMelroLia_choseAction, "rb_updateMelroLia_choseAction")
        Me.rb_updateMelroLia_choseAction.BackColor = System.Drawing.Color.Transparent
        Me.rb_updateMelroLia_choseAction.Checked = True
        Me.rb_updateMelroLia_choseAction.ForeColor = System.Drawing.Color.White
        Me.rb_updateMelroLia_choseAction.Name = "rb_updateMelroLia_choseAction"
        Me.rb_updateMelroLia_choseAction.TabStop = True
        Me.rb_updateMelroLia_choseAction.UseVisualStyleBackColor = False
        '
        'cb_saveCnfFile_choseAction
        '
        resources.ApplyResources(Me.cb_saveCnfFile_choseAction, "cb_saveCnfFile_choseAction")
        Me.cb_saveCnfFile_choseAction.BackColor = System.Drawing.Color.Transparent
        Me.cb_saveCnfFile_choseAction.ForeColor = System.Drawing.Color.White
        Me.cb_saveCnfFile_choseAction.Name = "cb_saveCnfFile_choseAction"
        Me.cb_saveCnfFile_choseAction.UseVisualStyleBackColor = False
        '
        'btn_ChoseAction_Prev
        '
        resources.ApplyResources(Me.btn_ChoseAction_Prev, "btn_ChoseAction_Prev")
        Me.btn_ChoseAction_Prev.Name = "btn_ChoseAction_Prev"
        Me.btn_ChoseAction_Prev.UseVisualStyleBackColor = True
        '
        'btn_ChoseAction_Next
        '
        resources.ApplyResources(Me.btn_ChoseAction_Next, "btn_ChoseAction_Next")
        Me.btn_ChoseAction_Next.Name = "btn_ChoseAction_Next"
        Me.btn_ChoseAction_Next.UseVisualStyleBackColor = True
        '
        'rtb_main_ChoseAction
        '
        Me.rtb_main_ChoseAction.BackColor = System.Drawing.Color.Black
        Me.rtb_main_ChoseAction.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_main_ChoseAction, "rtb_main_ChoseAction")
        Me.rtb_main_ChoseAction.ForeColor = System.Drawing.Color.Red
        Me.rtb_main_ChoseAction.Name = "rtb_main_ChoseAction"
        Me.rtb_main_ChoseAction.ReadOnly = True
        Me.rtb_main_ChoseAction.TabStop = False
        '
        'Tab_1_Lic
        '
        Me.Tab_1_Lic.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.Tab_1_Lic, "Tab_1_Lic")
        Me.Tab_1_Lic.Controls.Add(Me.lbl_Lic_top)
        Me.Tab_1_Lic.Controls.Add(Me.lbl_lic_2)
        Me.Tab_1_Lic.Controls.Add(Me.rtb_licStr)
        Me.Tab_1_Lic.Controls.Add(Me.btn_lic_Prev)
        Me.Tab_1_Lic.Controls.Add(Me.btn_lic_next)
        Me.Tab_1_Lic.Controls.Add(Me.rb_lic_NoAccept)
        Me.Tab_1_Lic.Controls.Add(Me.rb_lic_accept)
        Me.Tab_1_Lic.Controls.Add(Me.rtb_lic_1)
        Me.Tab_1_Lic.Name = "Tab_1_Lic"
        '
        'lbl_Lic_top
        '
        resources.ApplyResources(Me.lbl_Lic_top, "lbl_Lic_top")
        Me.lbl_Lic_top.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Lic_top.ForeColor = System.Drawing.Color.Red
        Me.lbl_Lic_top.Name = "lbl_Lic_top"
        '
        'lbl_lic_2
        '
        resources.ApplyResources(Me.lbl_lic_2, "lbl_lic_2")
        Me.lbl_lic_2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_lic_2.ForeColor = System.Drawing.Color.Black
        Me.lbl_lic_2.Name = "lbl_lic_2"
        '
        'rtb_licStr
        '
        resources.ApplyResources(Me.rtb_licStr, "rtb_licStr")
        Me.rtb_licStr.Name = "rtb_licStr"
        Me.rtb_licStr.ShowSelectionMargin = True
        Me.rtb_licStr.TabStop = False
        '
        'btn_lic_Prev
        '
        resources.ApplyResources(Me.btn_lic_Prev, "btn_lic_Prev")
        Me.btn_lic_Prev.Name = "btn_lic_Prev"
        Me.btn_lic_Prev.UseVisualStyleBackColor = True
        '
        'btn_lic_next
        '
        resources.ApplyResources(Me.btn_lic_next, "btn_lic_next")
        Me.btn_lic_next.Name = "btn_lic_next"
        Me.btn_lic_next.UseVisualStyleBackColor = True
        '
        'rb_lic_NoAccept
        '
        resources.ApplyResources(Me.rb_lic_NoAccept, "rb_lic_NoAccept")
        Me.rb_lic_NoAccept.BackColor = System.Drawing.Color.Transparent
        Me.rb_lic_NoAccept.Checked = True
        Me.rb_lic_NoAccept.ForeColor = System.Drawing.Color.Black
        Me.rb_lic_NoAccept.Name = "rb_lic_NoAccept"
        Me.rb_lic_NoAccept.TabStop = True
        Me.rb_lic_NoAccept.UseVisualStyleBackColor = False
        '
        'rb_lic_accept
        '
        resources.ApplyResources(Me.rb_lic_accept, "rb_lic_accept")
        Me.rb_lic_accept.BackColor = System.Drawing.Color.Transparent
        Me.rb_lic_accept.ForeColor = System.Drawing.Color.Black
        Me.rb_lic_accept.Name = "rb_lic_accept"
        Me.rb_lic_accept.UseVisualStyleBackColor = False
        '
        'rtb_lic_1
        '
        Me.rtb_lic_1.BackColor = System.Drawing.Color.Black
        Me.rtb_lic_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtb_lic_1.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.rtb_lic_1, "rtb_lic_1")
        Me.rtb_lic_1.Name = "rtb_lic_1"
        Me.rtb_lic_1.ReadOnly = True
        Me.rtb_lic_1.TabStop = False
        Me.rtb_lic_1.Text = My.Resources.Statements.String42
        '
        'Tab_0_Intro
        '
        Me.Tab_0_Intro.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.Tab_0_Intro, "Tab_0_Intro")
        Me.Tab_0_Intro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tab_0_Intro.Controls.Add(Me.lbl_intro_1)
        Me.Tab_0_Intro.Controls.Add(Me.lbl_Intro_top)
        Me.Tab_0_Intro.Controls.Add(Me.pb_tabIntro_Sign)
        Me.Tab_0_Intro.Controls.Add(Me.pb_intro_langPL)
        Me.Tab_0_Intro.Controls.Add(Me.pb_intro_langGB)
        Me.Tab_0_Intro.Controls.Add(Me.lbl_InstVer)
        Me.Tab_0_Intro.Controls.Add(Me.lbl_main_Intro)
        Me.Tab_0_Intro.Controls.Add(Me.lbl_tabIntro_ErInfo)
        Me.Tab_0_Intro.Controls.Add(Me.lbl_Beta)
        Me.Tab_0_Intro.Controls.Add(Me.t_testInfo_intro)
        Me.Tab_0_Intro.Controls.Add(Me.lnk_www_Intro)
        Me.Tab_0_Intro.Controls.Add(Me.btn_Intro_Next)
        Me.Tab_0_Intro.Controls.Add(Me.lbl_tabIntro_tlo)
        Me.Tab_0_Intro.Name = "Tab_0_Intro"
        '
        'lbl_intro_1
        '
        resources.ApplyResources(Me.lbl_intro_1, "lbl_intro_1")
        Me.lbl_intro_1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_intro_1.ForeColor = System.Drawing.Color.Black
        Me.lbl_intro_1.Name = "lbl_intro_1"
        '
        'lbl_Intro_top
        '
        resources.ApplyResources(Me.lbl_Intro_top, "lbl_Intro_top")
        Me.lbl_Intro_top.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Intro_top.ForeColor = System.Drawing.Color.White
        Me.lbl_Intro_top.Name = "lbl_Intro_top"
        '
        'pb_tabIntro_Sign
        '
        Me.pb_tabIntro_Sign.BackColor = System.Drawing.Color.Gold
        resources.ApplyResources(Me.pb_tabIntro_Sign, "pb_tabIntro_Sign")
        Me.pb_tabIntro_Sign.Image = My.Resources.Resources.warning
        Me.pb_tabIntro_Sign.Name = "pb_tabIntro_Sign"
        Me.pb_tabIntro_Sign.TabStop = False
        '
        'lbl_InstVer
        '
        resources.ApplyResources(Me.lbl_InstVer, "lbl_InstVer")
        Me.lbl_InstVer.BackColor = System.Drawing.Color.Transparent
        Me.lbl_InstVer.ForeColor = System.Drawing.Color.Gainsboro
        Me.lbl_InstVer.Name = "lbl_InstVer"
        '
        'lbl_main_Intro
        '
        resources.ApplyResources(Me.lbl_main_Intro, "lbl_main_Intro")
        Me.lbl_main_Intro.BackColor = System.Drawing.Color.Transparent
        Me.lbl_main_Intro.ForeColor = System.Drawing.Color.Black
        Me.lbl_main_Intro.Name = "lbl_main_Intro"
        '
        'lbl_tabIntro_ErInfo
        '
        resources.ApplyResources(Me.lbl_tabIntro_ErInfo, "lbl_tabIntro_ErInfo")
        Me.lbl_tabIntro_ErInfo.BackColor = System.Drawing.Color.Gold
        Me.lbl_tabIntro_ErInfo.ForeColor = System.Drawing.Color.Black
        Me.lbl_tabIntro_ErInfo.Name = "lbl_tabIntro_ErInfo"
        '
        'lbl_Beta
        '
        resources.ApplyResources(Me.lbl_Beta, "lbl_Beta")
        Me.lbl_Beta.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Beta.ForeColor = System.Drawing.Color.Gold
        Me.lbl_Beta.Name = "lbl_Beta"
        '
        't_testInfo_intro
        '
        Me.t_testInfo_intro.BackColor = System.Drawing.Color.Black
        Me.t_testInfo_intro.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.t_testInfo_intro, "t_testInfo_intro")
        Me.t_testInfo_intro.ForeColor = System.Drawing.Color.Gold
        Me.t_testInfo_intro.Name = "t_testInfo_intro"
        Me.t_testInfo_intro.TabStop = False
        '
        'lnk_www_Intro
        '
        resources.ApplyResources(Me.lnk_www_Intro, "lnk_www_Intro")
        Me.lnk_www_Intro.BackColor = System.Drawing.Color.Transparent
        Me.lnk_www_Intro.ForeColor = System.Drawing.Color.White
        Me.lnk_www_Intro.LinkColor = System.Drawing.Color.Gold
        Me.lnk_www_Intro.Name = "lnk_www_Intro"
        Me.lnk_www_Intro.TabStop = True
        '
        'btn_Intro_Next
        '
        Me.btn_Intro_Next.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_Intro_Next, "btn_Intro_Next")
        Me.btn_Intro_Next.Name = "btn_Intro_Next"
        Me.btn_Intro_Next.UseVisualStyleBackColor = False
        '
        'lbl_tabIntro_tlo
        '
        resources.ApplyResources(Me.lbl_tabIntro_tlo, "lbl_tabIntro_tlo")
        Me.lbl_tabIntro_tlo.BackColor = System.Drawing.Color.Gold
        Me.lbl_tabIntro_tlo.Name = "lbl_tabIntro_tlo"
        '
        'mainTabLabel
        '
        resources.ApplyResources(Me.mainTabLabel, "mainTabLabel")
        Me.mainTabLabel.Controls.Add(Me.Tab_0_Intro)
        Me.mainTabLabel.Controls.Add(Me.Tab_1_Lic)
        Me.mainTabLabel.Controls.Add(Me.TabChoseAction)
        Me.mainTabLabel.Controls.Add(Me.TabErrInfo)
        Me.mainTabLabel.Controls.Add(Me.TabTwoCAD)
        Me.mainTabLabel.Controls.Add(Me.TabOneCAD)
        Me.mainTabLabel.Controls.Add(Me.TabSetFldr)
        Me.mainTabLabel.Controls.Add(Me.TabChoosePack)
        Me.mainTabLabel.Controls.Add(Me.TabSetCnfData)
        Me.mainTabLabel.Controls.Add(Me.TabConfirm)
        Me.mainTabLabel.Controls.Add(Me.TabInstall)
        Me.mainTabLabel.Controls.Add(Me.TabAddExtApps)
        Me.mainTabLabel.Controls.Add(Me.TabFinish)
        Me.mainTabLabel.Name = "mainTabLabel"
        Me.mainTabLabel.SelectedIndex = 0
        Me.mainTabLabel.TabStop = False
        '
        'TabFinish
        '
        Me.TabFinish.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.TabFinish, "TabFinish")
        Me.TabFinish.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabFinish.Controls.Add(Me.rtb_ErrInfo_TabFinish)
        Me.TabFinish.Controls.Add(Me.lbl_info2_TabFinish)
        Me.TabFinish.Controls.Add(Me.lbl_info1_TabFinish)
        Me.TabFinish.Controls.Add(Me.pb_picBox_TabFinish)
        Me.TabFinish.Controls.Add(Me.btn_TabFinish_END_no_restart)
        Me.TabFinish.Controls.Add(Me.lbl_tlo_TabFinish)
        Me.TabFinish.Controls.Add(Me.rtb_betaInfo_TabFinish)
        Me.TabFinish.Controls.Add(Me.rtb_main_TabFinish)
        Me.TabFinish.Name = "TabFinish"
        '
        'rtb_ErrInfo_TabFinish
        '
        Me.rtb_ErrInfo_TabFinish.BackColor = System.Drawing.Color.Black
        Me.rtb_ErrInfo_TabFinish.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_ErrInfo_TabFinish, "rtb_ErrInfo_TabFinish")
        Me.rtb_ErrInfo_TabFinish.ForeColor = System.Drawing.Color.Black
        Me.rtb_ErrInfo_TabFinish.Name = "rtb_ErrInfo_TabFinish"
        Me.rtb_ErrInfo_TabFinish.TabStop = False
        '
        'lbl_info2_TabFinish
        '
        resources.ApplyResources(Me.lbl_info2_TabFinish, "lbl_info2_TabFinish")
        Me.lbl_info2_TabFinish.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info2_TabFinish.ForeColor = System.Drawing.Color.Black
        Me.lbl_info2_TabFinish.Name = "lbl_info2_TabFinish"
        '
        'lbl_info1_TabFinish
        '
        resources.ApplyResources(Me.lbl_info1_TabFinish, "lbl_info1_TabFinish")
        Me.lbl_info1_TabFinish.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info1_TabFinish.ForeColor = System.Drawing.Color.Black
        Me.lbl_info1_TabFinish.Name = "lbl_info1_TabFinish"
        '
        'pb_picBox_TabFinish
        '
        Me.pb_picBox_TabFinish.BackColor = System.Drawing.Color.Gold
        resources.ApplyResources(Me.pb_picBox_TabFinish, "pb_picBox_TabFinish")
        Me.pb_picBox_TabFinish.Image = My.Resources.Resources.warning
        Me.pb_picBox_TabFinish.Name = "pb_picBox_TabFinish"
        Me.pb_picBox_TabFinish.TabStop = False
        '
        'btn_TabFinish_END_no_restart
        '
        resources.ApplyResources(Me.btn_TabFinish_END_no_restart, "btn_TabFinish_END_no_restart")
        Me.btn_TabFinish_END_no_restart.Name = "btn_TabFinish_END_no_restart"
        Me.btn_TabFinish_END_no_restart.UseVisualStyleBackColor = True
        '
        'lbl_tlo_TabFinish
        '
        resources.ApplyResources(Me.lbl_tlo_TabFinish, "lbl_tlo_TabFinish")
        Me.lbl_tlo_TabFinish.BackColor = System.Drawing.Color.Gold
        Me.lbl_tlo_TabFinish.Name = "lbl_tlo_TabFinish"
        '
        'rtb_betaInfo_TabFinish
        '
        Me.rtb_betaInfo_TabFinish.BackColor = System.Drawing.Color.Black
        Me.rtb_betaInfo_TabFinish.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_betaInfo_TabFinish, "rtb_betaInfo_TabFinish")
        Me.rtb_betaInfo_TabFinish.ForeColor = System.Drawing.Color.Red
        Me.rtb_betaInfo_TabFinish.Name = "rtb_betaInfo_TabFinish"
        Me.rtb_betaInfo_TabFinish.TabStop = False
        '
        'rtb_main_TabFinish
        '
        Me.rtb_main_TabFinish.BackColor = System.Drawing.Color.Black
        Me.rtb_main_TabFinish.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.rtb_main_TabFinish, "rtb_main_TabFinish")
        Me.rtb_main_TabFinish.ForeColor = System.Drawing.Color.Red
        Me.rtb_main_TabFinish.Name = "rtb_main_TabFinish"
        Me.rtb_main_TabFinish.ReadOnly = True
        Me.rtb_main_TabFinish.TabStop = False
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Panel1.Name = "Panel1"
        '
        'Form2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.mainTabLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form2"
        CType(Me.pb_intro_langPL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_intro_langGB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabInstall.ResumeLayout(False)
        Me.TabInstall.PerformLayout()
        Me.TabConfirm.ResumeLayout(False)
        Me.TabConfirm.PerformLayout()
        Me.TabSetCnfData.ResumeLayout(False)
        Me.TabSetCnfData.PerformLayout()
        CType(Me.pb_errPic_setCnfData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabChoosePack.ResumeLayout(False)
        Me.TabChoosePack.PerformLayout()
        Me.TabSetFldr.ResumeLayout(False)
        Me.TabSetFldr.PerformLayout()
        CType(Me.pb_errImg_setFldr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAddExtApps.ResumeLayout(False)
        Me.TabAddExtApps.PerformLayout()
        Me.TabOneCAD.ResumeLayout(False)
        Me.TabTwoCAD.ResumeLayout(False)
        Me.TabTwoCAD.PerformLayout()
        Me.TabErrInfo.ResumeLayout(False)
        Me.TabErrInfo.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabChoseAction.ResumeLayout(False)
        Me.TabChoseAction.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Tab_1_Lic.ResumeLayout(False)
        Me.Tab_1_Lic.PerformLayout()
        Me.Tab_0_Intro.ResumeLayout(False)
        Me.Tab_0_Intro.PerformLayout()
        CType(Me.pb_tabIntro_Sign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mainTabLabel.ResumeLayout(False)
        Me.TabFinish.ResumeLayout(False)
        Me.TabFinish.PerformLayout()
        CType(Me.pb_picBox_TabFinish, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
