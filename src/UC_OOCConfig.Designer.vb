Partial Class UC_OOCConfig
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UC_OOCConfig))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SPLIT_Left = New System.Windows.Forms.Splitter()
        Me.PAN_Left = New System.Windows.Forms.Panel()
        Me.CMD_OOCHierarchyReload = New System.Windows.Forms.Button()
        Me.PAN_OOCObjectTree = New System.Windows.Forms.Panel()
        Me.TREE_Hierarchy = New System.Windows.Forms.TreeView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PAN_Right = New System.Windows.Forms.Panel()
        Me.PG_OOCDetail = New System.Windows.Forms.PropertyGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SPLIT_Right = New System.Windows.Forms.Splitter()
        Me.PAN_Center = New System.Windows.Forms.Panel()
        Me.TAB_Main = New System.Windows.Forms.TabControl()
        Me.TABMain_OOCDrawFunc = New System.Windows.Forms.TabPage()
        Me.CMD_OpenCloseGridItemGroups = New System.Windows.Forms.Button()
        Me.CMD_OOCObjectDrawFunc_Copy = New System.Windows.Forms.Button()
        Me.CMD_OOCObjectDrawFunc_Add = New System.Windows.Forms.Button()
        Me.CMD_OOCObjectDrawFunc_Delete = New System.Windows.Forms.Button()
        Me.PAN_OOCObjectDrawFuncAdd = New System.Windows.Forms.Panel()
        Me.CMD_DrawFunc_Sig_Zaun = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_Sig_Mauer = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_Sig_Boeschung = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CMD_DrawFunc_VerkehrPoly = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_VerkehrLabel = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_VerkehrLine = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CMD_DrawFunc_Geom3D_DgmGrading = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_Geom3D_DgmSplit = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_Geom3D_Extrude = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_FillSingleBlocks3D = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_SetBlock3D = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CMD_DrawFunc_AnnotationText = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_AnnotationBlock = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CMD_DrawFunc_SetBlock_End = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_SetBlock_Start = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_SymbFollowLineDissolved = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_SymbFollowLine = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CMD_DrawFunc_SetBlock2 = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_FillSingleBlocks = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_FillSingleSegmented = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_FillDisolved = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_FillSingle = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_BandDissolved = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_Band = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_OutlineDisolved = New System.Windows.Forms.Button()
        Me.CMD_DrawFunc_PLine = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CMD_OOCObjectDrawFunc_New = New System.Windows.Forms.Button()
        Me.DGV_OOCObjects = New System.Windows.Forms.DataGridView()
        Me.TABMain_OOCTheme = New System.Windows.Forms.TabPage()
        Me.CMD_OOCThemesList_NewID = New System.Windows.Forms.Button()
        Me.CMD_OOCThemesList_SaveOverWrite = New System.Windows.Forms.Button()
        Me.CMD_OOCThemesList_SaveAsNew = New System.Windows.Forms.Button()
        Me.DGV_OOCThemesList = New System.Windows.Forms.DataGridView()
        Me.CMD_OOCThemesList_Erase = New System.Windows.Forms.Button()
        Me.TABMain_OOCDispRep = New System.Windows.Forms.TabPage()
        Me.CMD_OOCDispRepsList_NewID = New System.Windows.Forms.Button()
        Me.CMD_OOCDispRepsList_SaveOverWrite = New System.Windows.Forms.Button()
        Me.CMD_OOCDispRepsList_SaveAsNew = New System.Windows.Forms.Button()
        Me.DGV_OOCDispRepsList = New System.Windows.Forms.DataGridView()
        Me.CMD_OOCDispRepsList_Erase = New System.Windows.Forms.Button()
        Me.TABMain_OOCObject = New System.Windows.Forms.TabPage()
        Me.CMD_OOCObjectsList_NewID = New System.Windows.Forms.Button()
        Me.CMD_OOCObjectsList_SaveOverWrite = New System.Windows.Forms.Button()
        Me.CMD_OOCObjectsList_SaveAsNew = New System.Windows.Forms.Button()
        Me.CMD_OOCObjectsList_Erase = New System.Windows.Forms.Button()
        Me.DGV_OOCObjectsList = New System.Windows.Forms.DataGridView()
        Me.TABMain_OOCObjectAttribute = New System.Windows.Forms.TabPage()
        Me.CMD_OOCAttributesList_SaveOverWrite = New System.Windows.Forms.Button()
        Me.CMD_OOCAttributesList_SaveAsNew = New System.Windows.Forms.Button()
        Me.CMD_OOCAttributesList_Erase = New System.Windows.Forms.Button()
        Me.CMD_OOCAttributesList_NewID = New System.Windows.Forms.Button()
        Me.DGV_OOCAttributesList = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TTMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.PAN_Statusbar = New System.Windows.Forms.Panel()
        Me.L_Statusbar = New System.Windows.Forms.Label()
        Me.PAN_Left.SuspendLayout()
        Me.PAN_OOCObjectTree.SuspendLayout()
        Me.PAN_Right.SuspendLayout()
        Me.PAN_Center.SuspendLayout()
        Me.TAB_Main.SuspendLayout()
        Me.TABMain_OOCDrawFunc.SuspendLayout()
        Me.PAN_OOCObjectDrawFuncAdd.SuspendLayout()
        CType(Me.DGV_OOCObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TABMain_OOCTheme.SuspendLayout()
        CType(Me.DGV_OOCThemesList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TABMain_OOCDispRep.SuspendLayout()
        CType(Me.DGV_OOCDispRepsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TABMain_OOCObject.SuspendLayout()
        CType(Me.DGV_OOCObjectsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TABMain_OOCObjectAttribute.SuspendLayout()
        CType(Me.DGV_OOCAttributesList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PAN_Statusbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'SPLIT_Left
        '
        Me.SPLIT_Left.Location = New System.Drawing.Point(298, 0)
        Me.SPLIT_Left.MinExtra = 80
        Me.SPLIT_Left.Name = "SPLIT_Left"
        Me.SPLIT_Left.Size = New System.Drawing.Size(3, 891)
        Me.SPLIT_Left.TabIndex = 1
        Me.SPLIT_Left.TabStop = False
        '
        'PAN_Left
        '
        Me.PAN_Left.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PAN_Left.Controls.Add(Me.CMD_OOCHierarchyReload)
        Me.PAN_Left.Controls.Add(Me.PAN_OOCObjectTree)
        Me.PAN_Left.Controls.Add(Me.Label5)
        Me.PAN_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.PAN_Left.Location = New System.Drawing.Point(0, 0)
        Me.PAN_Left.MinimumSize = New System.Drawing.Size(100, 2)
        Me.PAN_Left.Name = "PAN_Left"
        Me.PAN_Left.Size = New System.Drawing.Size(298, 891)
        Me.PAN_Left.TabIndex = 3
        '
        'CMD_OOCHierarchyReload
        '
        Me.CMD_OOCHierarchyReload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCHierarchyReload.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_OOCHierarchyReload.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCHierarchyReload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCHierarchyReload.Location = New System.Drawing.Point(241, 2)
        Me.CMD_OOCHierarchyReload.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCHierarchyReload.Name = "CMD_OOCHierarchyReload"
        Me.CMD_OOCHierarchyReload.Size = New System.Drawing.Size(55, 20)
        Me.CMD_OOCHierarchyReload.TabIndex = 7
        Me.CMD_OOCHierarchyReload.Text = "ReLoad"
        Me.CMD_OOCHierarchyReload.UseVisualStyleBackColor = False
        '
        'PAN_OOCObjectTree
        '
        Me.PAN_OOCObjectTree.Controls.Add(Me.TREE_Hierarchy)
        Me.PAN_OOCObjectTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PAN_OOCObjectTree.Location = New System.Drawing.Point(0, 22)
        Me.PAN_OOCObjectTree.Margin = New System.Windows.Forms.Padding(0)
        Me.PAN_OOCObjectTree.Name = "PAN_OOCObjectTree"
        Me.PAN_OOCObjectTree.Size = New System.Drawing.Size(296, 867)
        Me.PAN_OOCObjectTree.TabIndex = 1
        '
        'TREE_Hierarchy
        '
        Me.TREE_Hierarchy.AllowDrop = True
        Me.TREE_Hierarchy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TREE_Hierarchy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TREE_Hierarchy.FullRowSelect = True
        Me.TREE_Hierarchy.HideSelection = False
        Me.TREE_Hierarchy.Indent = 15
        Me.TREE_Hierarchy.Location = New System.Drawing.Point(0, 0)
        Me.TREE_Hierarchy.Margin = New System.Windows.Forms.Padding(1)
        Me.TREE_Hierarchy.Name = "TREE_Hierarchy"
        Me.TREE_Hierarchy.ShowNodeToolTips = True
        Me.TREE_Hierarchy.Size = New System.Drawing.Size(296, 867)
        Me.TREE_Hierarchy.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label5.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(296, 22)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "OOC-Hierarchie"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PAN_Right
        '
        Me.PAN_Right.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PAN_Right.Controls.Add(Me.PG_OOCDetail)
        Me.PAN_Right.Controls.Add(Me.Label1)
        Me.PAN_Right.Dock = System.Windows.Forms.DockStyle.Right
        Me.PAN_Right.Location = New System.Drawing.Point(750, 0)
        Me.PAN_Right.MinimumSize = New System.Drawing.Size(150, 2)
        Me.PAN_Right.Name = "PAN_Right"
        Me.PAN_Right.Size = New System.Drawing.Size(500, 891)
        Me.PAN_Right.TabIndex = 5
        '
        'PG_OOCDetail
        '
        Me.PG_OOCDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PG_OOCDetail.Location = New System.Drawing.Point(0, 22)
        Me.PG_OOCDetail.Name = "PG_OOCDetail"
        Me.PG_OOCDetail.Size = New System.Drawing.Size(498, 867)
        Me.PG_OOCDetail.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(498, 22)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "OOC-Properties"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SPLIT_Right
        '
        Me.SPLIT_Right.Dock = System.Windows.Forms.DockStyle.Right
        Me.SPLIT_Right.Location = New System.Drawing.Point(747, 0)
        Me.SPLIT_Right.Margin = New System.Windows.Forms.Padding(0)
        Me.SPLIT_Right.MinExtra = 80
        Me.SPLIT_Right.Name = "SPLIT_Right"
        Me.SPLIT_Right.Size = New System.Drawing.Size(3, 891)
        Me.SPLIT_Right.TabIndex = 6
        Me.SPLIT_Right.TabStop = False
        '
        'PAN_Center
        '
        Me.PAN_Center.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PAN_Center.Controls.Add(Me.TAB_Main)
        Me.PAN_Center.Controls.Add(Me.Label2)
        Me.PAN_Center.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PAN_Center.Location = New System.Drawing.Point(301, 0)
        Me.PAN_Center.Margin = New System.Windows.Forms.Padding(0)
        Me.PAN_Center.Name = "PAN_Center"
        Me.PAN_Center.Size = New System.Drawing.Size(446, 891)
        Me.PAN_Center.TabIndex = 7
        '
        'TAB_Main
        '
        Me.TAB_Main.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TAB_Main.Controls.Add(Me.TABMain_OOCDrawFunc)
        Me.TAB_Main.Controls.Add(Me.TABMain_OOCTheme)
        Me.TAB_Main.Controls.Add(Me.TABMain_OOCDispRep)
        Me.TAB_Main.Controls.Add(Me.TABMain_OOCObject)
        Me.TAB_Main.Controls.Add(Me.TABMain_OOCObjectAttribute)
        Me.TAB_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TAB_Main.Location = New System.Drawing.Point(0, 22)
        Me.TAB_Main.Name = "TAB_Main"
        Me.TAB_Main.SelectedIndex = 0
        Me.TAB_Main.Size = New System.Drawing.Size(444, 867)
        Me.TAB_Main.TabIndex = 8
        '
        'TABMain_OOCDrawFunc
        '
        Me.TABMain_OOCDrawFunc.Controls.Add(Me.CMD_OpenCloseGridItemGroups)
        Me.TABMain_OOCDrawFunc.Controls.Add(Me.CMD_OOCObjectDrawFunc_Copy)
        Me.TABMain_OOCDrawFunc.Controls.Add(Me.CMD_OOCObjectDrawFunc_Add)
        Me.TABMain_OOCDrawFunc.Controls.Add(Me.CMD_OOCObjectDrawFunc_Delete)
        Me.TABMain_OOCDrawFunc.Controls.Add(Me.PAN_OOCObjectDrawFuncAdd)
        Me.TABMain_OOCDrawFunc.Controls.Add(Me.CMD_OOCObjectDrawFunc_New)
        Me.TABMain_OOCDrawFunc.Controls.Add(Me.DGV_OOCObjects)
        Me.TABMain_OOCDrawFunc.Location = New System.Drawing.Point(4, 25)
        Me.TABMain_OOCDrawFunc.Margin = New System.Windows.Forms.Padding(0)
        Me.TABMain_OOCDrawFunc.Name = "TABMain_OOCDrawFunc"
        Me.TABMain_OOCDrawFunc.Size = New System.Drawing.Size(436, 838)
        Me.TABMain_OOCDrawFunc.TabIndex = 2
        Me.TABMain_OOCDrawFunc.Text = "OoC DrawFunc"
        Me.TABMain_OOCDrawFunc.ToolTipText = "Darstellungseigenschaften je OOCObject und OOCDispRep konfigurieren"
        Me.TABMain_OOCDrawFunc.UseVisualStyleBackColor = True
        '
        'CMD_OpenCloseGridItemGroups
        '
        Me.CMD_OpenCloseGridItemGroups.AllowDrop = True
        Me.CMD_OpenCloseGridItemGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OpenCloseGridItemGroups.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_OpenCloseGridItemGroups.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OpenCloseGridItemGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OpenCloseGridItemGroups.Image = CType(resources.GetObject("CMD_OpenCloseGridItemGroups.Image"), System.Drawing.Image)
        Me.CMD_OpenCloseGridItemGroups.Location = New System.Drawing.Point(411, 803)
        Me.CMD_OpenCloseGridItemGroups.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OpenCloseGridItemGroups.Name = "CMD_OpenCloseGridItemGroups"
        Me.CMD_OpenCloseGridItemGroups.Size = New System.Drawing.Size(25, 35)
        Me.CMD_OpenCloseGridItemGroups.TabIndex = 22
        Me.CMD_OpenCloseGridItemGroups.UseVisualStyleBackColor = False
        '
        'CMD_OOCObjectDrawFunc_Copy
        '
        Me.CMD_OOCObjectDrawFunc_Copy.AllowDrop = True
        Me.CMD_OOCObjectDrawFunc_Copy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCObjectDrawFunc_Copy.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_OOCObjectDrawFunc_Copy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCObjectDrawFunc_Copy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCObjectDrawFunc_Copy.Image = CType(resources.GetObject("CMD_OOCObjectDrawFunc_Copy.Image"), System.Drawing.Image)
        Me.CMD_OOCObjectDrawFunc_Copy.Location = New System.Drawing.Point(411, 90)
        Me.CMD_OOCObjectDrawFunc_Copy.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCObjectDrawFunc_Copy.Name = "CMD_OOCObjectDrawFunc_Copy"
        Me.CMD_OOCObjectDrawFunc_Copy.Size = New System.Drawing.Size(25, 45)
        Me.CMD_OOCObjectDrawFunc_Copy.TabIndex = 21
        Me.CMD_OOCObjectDrawFunc_Copy.UseVisualStyleBackColor = False
        '
        'CMD_OOCObjectDrawFunc_Add
        '
        Me.CMD_OOCObjectDrawFunc_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCObjectDrawFunc_Add.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_OOCObjectDrawFunc_Add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCObjectDrawFunc_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCObjectDrawFunc_Add.Image = CType(resources.GetObject("CMD_OOCObjectDrawFunc_Add.Image"), System.Drawing.Image)
        Me.CMD_OOCObjectDrawFunc_Add.Location = New System.Drawing.Point(411, 45)
        Me.CMD_OOCObjectDrawFunc_Add.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCObjectDrawFunc_Add.Name = "CMD_OOCObjectDrawFunc_Add"
        Me.CMD_OOCObjectDrawFunc_Add.Size = New System.Drawing.Size(25, 45)
        Me.CMD_OOCObjectDrawFunc_Add.TabIndex = 20
        Me.CMD_OOCObjectDrawFunc_Add.UseVisualStyleBackColor = False
        '
        'CMD_OOCObjectDrawFunc_Delete
        '
        Me.CMD_OOCObjectDrawFunc_Delete.AllowDrop = True
        Me.CMD_OOCObjectDrawFunc_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCObjectDrawFunc_Delete.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_OOCObjectDrawFunc_Delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCObjectDrawFunc_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCObjectDrawFunc_Delete.Image = CType(resources.GetObject("CMD_OOCObjectDrawFunc_Delete.Image"), System.Drawing.Image)
        Me.CMD_OOCObjectDrawFunc_Delete.Location = New System.Drawing.Point(411, 135)
        Me.CMD_OOCObjectDrawFunc_Delete.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCObjectDrawFunc_Delete.Name = "CMD_OOCObjectDrawFunc_Delete"
        Me.CMD_OOCObjectDrawFunc_Delete.Size = New System.Drawing.Size(25, 45)
        Me.CMD_OOCObjectDrawFunc_Delete.TabIndex = 17
        Me.CMD_OOCObjectDrawFunc_Delete.UseVisualStyleBackColor = False
        '
        'PAN_OOCObjectDrawFuncAdd
        '
        Me.PAN_OOCObjectDrawFuncAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PAN_OOCObjectDrawFuncAdd.AutoScroll = True
        Me.PAN_OOCObjectDrawFuncAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_Sig_Zaun)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_Sig_Mauer)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_Sig_Boeschung)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Label12)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_VerkehrPoly)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_VerkehrLabel)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_VerkehrLine)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Label13)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Button1)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Button6)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Label4)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_Geom3D_DgmGrading)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_Geom3D_DgmSplit)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_Geom3D_Extrude)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_FillSingleBlocks3D)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_SetBlock3D)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Label3)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_AnnotationText)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_AnnotationBlock)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Label11)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_SetBlock_End)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_SetBlock_Start)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Button2)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Button5)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_SymbFollowLineDissolved)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_SymbFollowLine)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Label14)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_SetBlock2)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_FillSingleBlocks)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_FillSingleSegmented)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_FillDisolved)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_FillSingle)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_BandDissolved)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_Band)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_OutlineDisolved)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.CMD_DrawFunc_PLine)
        Me.PAN_OOCObjectDrawFuncAdd.Controls.Add(Me.Label8)
        Me.PAN_OOCObjectDrawFuncAdd.Location = New System.Drawing.Point(269, 0)
        Me.PAN_OOCObjectDrawFuncAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.PAN_OOCObjectDrawFuncAdd.Name = "PAN_OOCObjectDrawFuncAdd"
        Me.PAN_OOCObjectDrawFuncAdd.Size = New System.Drawing.Size(142, 838)
        Me.PAN_OOCObjectDrawFuncAdd.TabIndex = 19
        '
        'CMD_DrawFunc_Sig_Zaun
        '
        Me.CMD_DrawFunc_Sig_Zaun.BackColor = System.Drawing.Color.Red
        Me.CMD_DrawFunc_Sig_Zaun.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_Sig_Zaun.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_Sig_Zaun.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_Sig_Zaun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_Sig_Zaun.Location = New System.Drawing.Point(0, 786)
        Me.CMD_DrawFunc_Sig_Zaun.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_Sig_Zaun.Name = "CMD_DrawFunc_Sig_Zaun"
        Me.CMD_DrawFunc_Sig_Zaun.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_Sig_Zaun.TabIndex = 51
        Me.CMD_DrawFunc_Sig_Zaun.Tag = "23"
        Me.CMD_DrawFunc_Sig_Zaun.Text = "Sig_Zaun"
        Me.CMD_DrawFunc_Sig_Zaun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_DrawFunc_Sig_Zaun.UseVisualStyleBackColor = False
        Me.CMD_DrawFunc_Sig_Zaun.Visible = False
        '
        'CMD_DrawFunc_Sig_Mauer
        '
        Me.CMD_DrawFunc_Sig_Mauer.BackColor = System.Drawing.Color.Red
        Me.CMD_DrawFunc_Sig_Mauer.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_Sig_Mauer.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_Sig_Mauer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_Sig_Mauer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_Sig_Mauer.Location = New System.Drawing.Point(0, 764)
        Me.CMD_DrawFunc_Sig_Mauer.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_Sig_Mauer.Name = "CMD_DrawFunc_Sig_Mauer"
        Me.CMD_DrawFunc_Sig_Mauer.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_Sig_Mauer.TabIndex = 50
        Me.CMD_DrawFunc_Sig_Mauer.Tag = "22"
        Me.CMD_DrawFunc_Sig_Mauer.Text = "Sig_Mauer"
        Me.CMD_DrawFunc_Sig_Mauer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_DrawFunc_Sig_Mauer.UseVisualStyleBackColor = False
        Me.CMD_DrawFunc_Sig_Mauer.Visible = False
        '
        'CMD_DrawFunc_Sig_Boeschung
        '
        Me.CMD_DrawFunc_Sig_Boeschung.BackColor = System.Drawing.Color.Red
        Me.CMD_DrawFunc_Sig_Boeschung.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_Sig_Boeschung.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_Sig_Boeschung.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_Sig_Boeschung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_Sig_Boeschung.Location = New System.Drawing.Point(0, 742)
        Me.CMD_DrawFunc_Sig_Boeschung.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_Sig_Boeschung.Name = "CMD_DrawFunc_Sig_Boeschung"
        Me.CMD_DrawFunc_Sig_Boeschung.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_Sig_Boeschung.TabIndex = 49
        Me.CMD_DrawFunc_Sig_Boeschung.Tag = "21"
        Me.CMD_DrawFunc_Sig_Boeschung.Text = "Sig_Boeschung"
        Me.CMD_DrawFunc_Sig_Boeschung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_DrawFunc_Sig_Boeschung.UseVisualStyleBackColor = False
        Me.CMD_DrawFunc_Sig_Boeschung.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(0, 724)
        Me.Label12.Margin = New System.Windows.Forms.Padding(1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(140, 18)
        Me.Label12.TabIndex = 54
        Me.Label12.Text = "Geodäsie"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Visible = False
        '
        'CMD_DrawFunc_VerkehrPoly
        '
        Me.CMD_DrawFunc_VerkehrPoly.BackColor = System.Drawing.Color.Red
        Me.CMD_DrawFunc_VerkehrPoly.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_VerkehrPoly.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_VerkehrPoly.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_VerkehrPoly.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_VerkehrPoly.Location = New System.Drawing.Point(0, 702)
        Me.CMD_DrawFunc_VerkehrPoly.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_VerkehrPoly.Name = "CMD_DrawFunc_VerkehrPoly"
        Me.CMD_DrawFunc_VerkehrPoly.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_VerkehrPoly.TabIndex = 42
        Me.CMD_DrawFunc_VerkehrPoly.Tag = "9"
        Me.CMD_DrawFunc_VerkehrPoly.Text = "VerkehrPoly"
        Me.CMD_DrawFunc_VerkehrPoly.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_DrawFunc_VerkehrPoly.UseVisualStyleBackColor = False
        Me.CMD_DrawFunc_VerkehrPoly.Visible = False
        '
        'CMD_DrawFunc_VerkehrLabel
        '
        Me.CMD_DrawFunc_VerkehrLabel.BackColor = System.Drawing.Color.Red
        Me.CMD_DrawFunc_VerkehrLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_VerkehrLabel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_VerkehrLabel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_VerkehrLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_VerkehrLabel.Location = New System.Drawing.Point(0, 680)
        Me.CMD_DrawFunc_VerkehrLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_VerkehrLabel.Name = "CMD_DrawFunc_VerkehrLabel"
        Me.CMD_DrawFunc_VerkehrLabel.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_VerkehrLabel.TabIndex = 41
        Me.CMD_DrawFunc_VerkehrLabel.Tag = "8"
        Me.CMD_DrawFunc_VerkehrLabel.Text = "VerkehrLabel"
        Me.CMD_DrawFunc_VerkehrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_DrawFunc_VerkehrLabel.UseVisualStyleBackColor = False
        Me.CMD_DrawFunc_VerkehrLabel.Visible = False
        '
        'CMD_DrawFunc_VerkehrLine
        '
        Me.CMD_DrawFunc_VerkehrLine.BackColor = System.Drawing.Color.Red
        Me.CMD_DrawFunc_VerkehrLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_VerkehrLine.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_VerkehrLine.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_VerkehrLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_VerkehrLine.Location = New System.Drawing.Point(0, 658)
        Me.CMD_DrawFunc_VerkehrLine.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_VerkehrLine.Name = "CMD_DrawFunc_VerkehrLine"
        Me.CMD_DrawFunc_VerkehrLine.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_VerkehrLine.TabIndex = 40
        Me.CMD_DrawFunc_VerkehrLine.Tag = "7"
        Me.CMD_DrawFunc_VerkehrLine.Text = "VerkehrLine"
        Me.CMD_DrawFunc_VerkehrLine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_DrawFunc_VerkehrLine.UseVisualStyleBackColor = False
        Me.CMD_DrawFunc_VerkehrLine.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(0, 640)
        Me.Label13.Margin = New System.Windows.Forms.Padding(1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(140, 18)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "Verkehr"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Visible = False
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(0, 618)
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 22)
        Me.Button1.TabIndex = 68
        Me.Button1.Tag = "32"
        Me.Button1.Text = "GIS-Annotation"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.Button1, "GIS-Exchange-Annotation (Beschriftung)")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Location = New System.Drawing.Point(0, 596)
        Me.Button6.Margin = New System.Windows.Forms.Padding(0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(140, 22)
        Me.Button6.TabIndex = 66
        Me.Button6.Tag = "31"
        Me.Button6.Text = "GIS-Geometrie"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.Button6, "GIS-Exchange-Geometrie (Flächen/Linien/Punkte)")
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(0, 578)
        Me.Label4.Margin = New System.Windows.Forms.Padding(1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 18)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Import/Export"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMD_DrawFunc_Geom3D_DgmGrading
        '
        Me.CMD_DrawFunc_Geom3D_DgmGrading.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_Geom3D_DgmGrading.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_Geom3D_DgmGrading.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_Geom3D_DgmGrading.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_Geom3D_DgmGrading.Location = New System.Drawing.Point(0, 556)
        Me.CMD_DrawFunc_Geom3D_DgmGrading.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_Geom3D_DgmGrading.Name = "CMD_DrawFunc_Geom3D_DgmGrading"
        Me.CMD_DrawFunc_Geom3D_DgmGrading.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_Geom3D_DgmGrading.TabIndex = 73
        Me.CMD_DrawFunc_Geom3D_DgmGrading.Tag = "37"
        Me.CMD_DrawFunc_Geom3D_DgmGrading.Text = "Oberflächen-Verschneidungsobjekt"
        Me.CMD_DrawFunc_Geom3D_DgmGrading.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_Geom3D_DgmGrading, "teilt eine Oberfläche an der Grenze einer OOC-Fläche und erzeugt ein" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verschneidungsobjekt d" & _
                "urch Angabe von Neigung und Zielhöhe.")
        Me.CMD_DrawFunc_Geom3D_DgmGrading.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_Geom3D_DgmSplit
        '
        Me.CMD_DrawFunc_Geom3D_DgmSplit.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_Geom3D_DgmSplit.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_Geom3D_DgmSplit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_Geom3D_DgmSplit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_Geom3D_DgmSplit.Location = New System.Drawing.Point(0, 534)
        Me.CMD_DrawFunc_Geom3D_DgmSplit.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_Geom3D_DgmSplit.Name = "CMD_DrawFunc_Geom3D_DgmSplit"
        Me.CMD_DrawFunc_Geom3D_DgmSplit.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_Geom3D_DgmSplit.TabIndex = 61
        Me.CMD_DrawFunc_Geom3D_DgmSplit.Tag = "28"
        Me.CMD_DrawFunc_Geom3D_DgmSplit.Text = "Oberfläche teilen"
        Me.CMD_DrawFunc_Geom3D_DgmSplit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_Geom3D_DgmSplit, "teilt eine Oberfläche an der Grenze einer OOC-Fläche und erzeugt ein" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3D-Face-Abbild davon.")
        Me.CMD_DrawFunc_Geom3D_DgmSplit.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_Geom3D_SymbFollowLine3D
        '
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.Location = New System.Drawing.Point(0, 512)
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.Name = "CMD_DrawFunc_Geom3D_SymbFollowLine3D"
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.TabIndex = 74
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.Tag = "38"
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.Text = "SymbFollowLine3D"
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D, "erzeugt entlang eines Linienzugs Blöcke in gegebenen Abständen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "auf er Höhe des Geländes.")
        Me.CMD_DrawFunc_Geom3D_SymbFollowLine3D.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_Geom3D_Extrude
        '
        Me.CMD_DrawFunc_Geom3D_Extrude.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_Geom3D_Extrude.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_Geom3D_Extrude.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_Geom3D_Extrude.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_Geom3D_Extrude.Location = New System.Drawing.Point(0, 490)
        Me.CMD_DrawFunc_Geom3D_Extrude.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_Geom3D_Extrude.Name = "CMD_DrawFunc_Geom3D_Extrude"
        Me.CMD_DrawFunc_Geom3D_Extrude.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_Geom3D_Extrude.TabIndex = 60
        Me.CMD_DrawFunc_Geom3D_Extrude.Tag = "27"
        Me.CMD_DrawFunc_Geom3D_Extrude.Text = "Extrudieren"
        Me.CMD_DrawFunc_Geom3D_Extrude.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_Geom3D_Extrude, "erzeugt aus einen OOC-Linienzug oder einer OOC-Fläche ein" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dreidimensional erhöhtes (extrudiertes)  Objekt.")
        Me.CMD_DrawFunc_Geom3D_Extrude.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_FillSingleBlocks3D
        '
        Me.CMD_DrawFunc_FillSingleBlocks3D.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_FillSingleBlocks3D.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_FillSingleBlocks3D.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_FillSingleBlocks3D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_FillSingleBlocks3D.Location = New System.Drawing.Point(0, 468)
        Me.CMD_DrawFunc_FillSingleBlocks3D.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_FillSingleBlocks3D.Name = "CMD_DrawFunc_FillSingleBlocks3D"
        Me.CMD_DrawFunc_FillSingleBlocks3D.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_FillSingleBlocks3D.TabIndex = 72
        Me.CMD_DrawFunc_FillSingleBlocks3D.Tag = "36"
        Me.CMD_DrawFunc_FillSingleBlocks3D.Text = "FillSingleBlocks3D"
        Me.CMD_DrawFunc_FillSingleBlocks3D.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_FillSingleBlocks3D, "füllt eine einzelne OOC-Fläche mit Blockreferenzen (z.B. Wald)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Die Blöcke werden mit Z-Wert eingesetzt (z.B. auf Basis DGM-Höhe)")
        Me.CMD_DrawFunc_FillSingleBlocks3D.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_SetBlock3D
        '
        Me.CMD_DrawFunc_SetBlock3D.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_SetBlock3D.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_SetBlock3D.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_SetBlock3D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_SetBlock3D.Location = New System.Drawing.Point(0, 446)
        Me.CMD_DrawFunc_SetBlock3D.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_SetBlock3D.Name = "CMD_DrawFunc_SetBlock3D"
        Me.CMD_DrawFunc_SetBlock3D.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_SetBlock3D.TabIndex = 62
        Me.CMD_DrawFunc_SetBlock3D.Tag = "29"
        Me.CMD_DrawFunc_SetBlock3D.Text = "SetBlock3D"
        Me.CMD_DrawFunc_SetBlock3D.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_SetBlock3D, "setzt einen Block (3D) an die gegebene Position. Basis ist ein vorhandenes Gelände")
        Me.CMD_DrawFunc_SetBlock3D.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(0, 428)
        Me.Label3.Margin = New System.Windows.Forms.Padding(1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 18)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Geom3D"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMD_DrawFunc_AnnotationText
        '
        Me.CMD_DrawFunc_AnnotationText.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_AnnotationText.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_AnnotationText.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_AnnotationText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_AnnotationText.Location = New System.Drawing.Point(0, 406)
        Me.CMD_DrawFunc_AnnotationText.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_AnnotationText.Name = "CMD_DrawFunc_AnnotationText"
        Me.CMD_DrawFunc_AnnotationText.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_AnnotationText.TabIndex = 45
        Me.CMD_DrawFunc_AnnotationText.Tag = "13"
        Me.CMD_DrawFunc_AnnotationText.Text = "AnnotationText"
        Me.CMD_DrawFunc_AnnotationText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_AnnotationText, "setzt einen Text in die OOC-Fläche oder auf die OOC-Linie zur" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "weiteren Kennzeichnung des OOC-Element" & _
                "s.")
        Me.CMD_DrawFunc_AnnotationText.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_AnnotationBlock
        '
        Me.CMD_DrawFunc_AnnotationBlock.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_AnnotationBlock.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_AnnotationBlock.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_AnnotationBlock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_AnnotationBlock.Location = New System.Drawing.Point(0, 384)
        Me.CMD_DrawFunc_AnnotationBlock.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_AnnotationBlock.Name = "CMD_DrawFunc_AnnotationBlock"
        Me.CMD_DrawFunc_AnnotationBlock.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_AnnotationBlock.TabIndex = 43
        Me.CMD_DrawFunc_AnnotationBlock.Tag = "10"
        Me.CMD_DrawFunc_AnnotationBlock.Text = "AnnotationBlock"
        Me.CMD_DrawFunc_AnnotationBlock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_AnnotationBlock, "setzt einen Block in die OOC-Fläche oder auf die OOC-Linie zur" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "weiteren Kennzeichnung des OOC-Element" & _
                "s." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.CMD_DrawFunc_AnnotationBlock.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(0, 366)
        Me.Label11.Margin = New System.Windows.Forms.Padding(1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(140, 18)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Anno"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMD_DrawFunc_SetBlock_End
        '
        Me.CMD_DrawFunc_SetBlock_End.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_SetBlock_End.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_SetBlock_End.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_SetBlock_End.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_SetBlock_End.Location = New System.Drawing.Point(0, 344)
        Me.CMD_DrawFunc_SetBlock_End.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_SetBlock_End.Name = "CMD_DrawFunc_SetBlock_End"
        Me.CMD_DrawFunc_SetBlock_End.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_SetBlock_End.TabIndex = 47
        Me.CMD_DrawFunc_SetBlock_End.Tag = "19"
        Me.CMD_DrawFunc_SetBlock_End.Text = "SetBlock_End"
        Me.CMD_DrawFunc_SetBlock_End.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_SetBlock_End, "setzt einen Block an den Endpunkt einer OOC-Linie")
        Me.CMD_DrawFunc_SetBlock_End.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_SetBlock_Start
        '
        Me.CMD_DrawFunc_SetBlock_Start.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_SetBlock_Start.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_SetBlock_Start.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_SetBlock_Start.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_SetBlock_Start.Location = New System.Drawing.Point(0, 322)
        Me.CMD_DrawFunc_SetBlock_Start.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_SetBlock_Start.Name = "CMD_DrawFunc_SetBlock_Start"
        Me.CMD_DrawFunc_SetBlock_Start.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_SetBlock_Start.TabIndex = 46
        Me.CMD_DrawFunc_SetBlock_Start.Tag = "18"
        Me.CMD_DrawFunc_SetBlock_Start.Text = "SetBlock_Start"
        Me.CMD_DrawFunc_SetBlock_Start.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_SetBlock_Start, "setzt einen Block an den Startpunkt einer OOC-Linie")
        Me.CMD_DrawFunc_SetBlock_Start.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(0, 300)
        Me.Button2.Margin = New System.Windows.Forms.Padding(0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(140, 22)
        Me.Button2.TabIndex = 70
        Me.Button2.Tag = "34"
        Me.Button2.Text = "SymbAtLineVertexDissolved"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.Button2, "erzeugt an den Flächengrenzen (dissolved) -vertizes Symbole" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(AutoCAD-Blöcke, d" & _
                "ie im Pfad von OOC auffindbar sein müssen).")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(0, 278)
        Me.Button5.Margin = New System.Windows.Forms.Padding(0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(140, 22)
        Me.Button5.TabIndex = 69
        Me.Button5.Tag = "33"
        Me.Button5.Text = "SymbAtLineVertex"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.Button5, "erzeugt an den OOC-Linien- oder OOC-Flächenelementvertizes Symbole" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(AutoCAD" & _
                "-Blöcke, die im Pfad von OOC auffindbar sein müssen).")
        Me.Button5.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_SymbFollowLineDissolved
        '
        Me.CMD_DrawFunc_SymbFollowLineDissolved.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_SymbFollowLineDissolved.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_SymbFollowLineDissolved.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_SymbFollowLineDissolved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_SymbFollowLineDissolved.Location = New System.Drawing.Point(0, 256)
        Me.CMD_DrawFunc_SymbFollowLineDissolved.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_SymbFollowLineDissolved.Name = "CMD_DrawFunc_SymbFollowLineDissolved"
        Me.CMD_DrawFunc_SymbFollowLineDissolved.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_SymbFollowLineDissolved.TabIndex = 63
        Me.CMD_DrawFunc_SymbFollowLineDissolved.Tag = "30"
        Me.CMD_DrawFunc_SymbFollowLineDissolved.Text = "SymbFollowLineDissolved"
        Me.CMD_DrawFunc_SymbFollowLineDissolved.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_SymbFollowLineDissolved, "erzeugt entlang OOC-Flächenelementkanten (dissolved) Symbole" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(AutoCAD-Blöcke, die im Pfad von OOC" & _
                " auffindbar sein müssen)")
        Me.CMD_DrawFunc_SymbFollowLineDissolved.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_SymbFollowLine
        '
        Me.CMD_DrawFunc_SymbFollowLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_SymbFollowLine.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_SymbFollowLine.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_SymbFollowLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_SymbFollowLine.Location = New System.Drawing.Point(0, 234)
        Me.CMD_DrawFunc_SymbFollowLine.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_SymbFollowLine.Name = "CMD_DrawFunc_SymbFollowLine"
        Me.CMD_DrawFunc_SymbFollowLine.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_SymbFollowLine.TabIndex = 39
        Me.CMD_DrawFunc_SymbFollowLine.Tag = "6"
        Me.CMD_DrawFunc_SymbFollowLine.Text = "SymbFollowLine"
        Me.CMD_DrawFunc_SymbFollowLine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_SymbFollowLine, "erzeugt entlang eines OOC-Linien- oder OOC-Flächenelements Symbole" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(AutoCAD-Blöcke, d" & _
                "ie im Pfad von OOC auffindbar sein müssen)")
        Me.CMD_DrawFunc_SymbFollowLine.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(0, 216)
        Me.Label14.Margin = New System.Windows.Forms.Padding(1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(140, 18)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "SymbFollow"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMD_DrawFunc_SetBlock2
        '
        Me.CMD_DrawFunc_SetBlock2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_SetBlock2.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_SetBlock2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_SetBlock2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_SetBlock2.Location = New System.Drawing.Point(0, 194)
        Me.CMD_DrawFunc_SetBlock2.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_SetBlock2.Name = "CMD_DrawFunc_SetBlock2"
        Me.CMD_DrawFunc_SetBlock2.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_SetBlock2.TabIndex = 57
        Me.CMD_DrawFunc_SetBlock2.Tag = "12"
        Me.CMD_DrawFunc_SetBlock2.Text = "SetBlock"
        Me.CMD_DrawFunc_SetBlock2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_SetBlock2, "setzt einen Block (2D) an die gegebene Position")
        Me.CMD_DrawFunc_SetBlock2.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_FillSingleBlocks
        '
        Me.CMD_DrawFunc_FillSingleBlocks.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_FillSingleBlocks.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_FillSingleBlocks.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_FillSingleBlocks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_FillSingleBlocks.Location = New System.Drawing.Point(0, 172)
        Me.CMD_DrawFunc_FillSingleBlocks.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_FillSingleBlocks.Name = "CMD_DrawFunc_FillSingleBlocks"
        Me.CMD_DrawFunc_FillSingleBlocks.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_FillSingleBlocks.TabIndex = 71
        Me.CMD_DrawFunc_FillSingleBlocks.Tag = "35"
        Me.CMD_DrawFunc_FillSingleBlocks.Text = "FillSingleBlocks"
        Me.CMD_DrawFunc_FillSingleBlocks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_FillSingleBlocks, "füllt eine einzelne OOC-Fläche mit Blockreferenzen (z.B. Wald)")
        Me.CMD_DrawFunc_FillSingleBlocks.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_FillSingleSegmented
        '
        Me.CMD_DrawFunc_FillSingleSegmented.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_FillSingleSegmented.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_FillSingleSegmented.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_FillSingleSegmented.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_FillSingleSegmented.Location = New System.Drawing.Point(0, 150)
        Me.CMD_DrawFunc_FillSingleSegmented.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_FillSingleSegmented.Name = "CMD_DrawFunc_FillSingleSegmented"
        Me.CMD_DrawFunc_FillSingleSegmented.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_FillSingleSegmented.TabIndex = 48
        Me.CMD_DrawFunc_FillSingleSegmented.Tag = "20"
        Me.CMD_DrawFunc_FillSingleSegmented.Text = "FillSingleSegmented"
        Me.CMD_DrawFunc_FillSingleSegmented.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_FillSingleSegmented, "segmentiert eine Fläche entweder entlang eines Linienzug's oder durch Angabe eine" & _
                "s" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "konstanten Winkels. Die Segmente werden dabei unterschiedlich gefüllt/umrandet." & _
                "")
        Me.CMD_DrawFunc_FillSingleSegmented.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_FillDisolved
        '
        Me.CMD_DrawFunc_FillDisolved.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_FillDisolved.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_FillDisolved.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_FillDisolved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_FillDisolved.Location = New System.Drawing.Point(0, 128)
        Me.CMD_DrawFunc_FillDisolved.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_FillDisolved.Name = "CMD_DrawFunc_FillDisolved"
        Me.CMD_DrawFunc_FillDisolved.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_FillDisolved.TabIndex = 35
        Me.CMD_DrawFunc_FillDisolved.Tag = "1"
        Me.CMD_DrawFunc_FillDisolved.Text = "FillDissolved"
        Me.CMD_DrawFunc_FillDisolved.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_FillDisolved, "erzeugt eine Schraffur für alle OOC-Flächen, die als gleich erkannt werden (siehe " & _
                "'OutlineDissolved').")
        Me.CMD_DrawFunc_FillDisolved.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_FillSingle
        '
        Me.CMD_DrawFunc_FillSingle.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_FillSingle.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_FillSingle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_FillSingle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_FillSingle.Location = New System.Drawing.Point(0, 106)
        Me.CMD_DrawFunc_FillSingle.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_FillSingle.Name = "CMD_DrawFunc_FillSingle"
        Me.CMD_DrawFunc_FillSingle.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_FillSingle.TabIndex = 34
        Me.CMD_DrawFunc_FillSingle.Tag = "2"
        Me.CMD_DrawFunc_FillSingle.Text = "FillSingle"
        Me.CMD_DrawFunc_FillSingle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_FillSingle, "füllt eine einzelne OOC-Fläche mit einer Standard-Schraffur.")
        Me.CMD_DrawFunc_FillSingle.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_BandDissolved
        '
        Me.CMD_DrawFunc_BandDissolved.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_BandDissolved.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_BandDissolved.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_BandDissolved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_BandDissolved.Location = New System.Drawing.Point(0, 84)
        Me.CMD_DrawFunc_BandDissolved.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_BandDissolved.Name = "CMD_DrawFunc_BandDissolved"
        Me.CMD_DrawFunc_BandDissolved.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_BandDissolved.TabIndex = 58
        Me.CMD_DrawFunc_BandDissolved.Tag = "25"
        Me.CMD_DrawFunc_BandDissolved.Text = "BandDissolved"
        Me.CMD_DrawFunc_BandDissolved.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_BandDissolved, "Umrandung wie 'Band', jedoch (wie bei 'OutlineDissolved') eine Umrandung von" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "OOC-Flächen, die als gleic" & _
                "h erkannt werden.")
        Me.CMD_DrawFunc_BandDissolved.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_Band
        '
        Me.CMD_DrawFunc_Band.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_Band.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_Band.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_Band.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_Band.Location = New System.Drawing.Point(0, 62)
        Me.CMD_DrawFunc_Band.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_Band.Name = "CMD_DrawFunc_Band"
        Me.CMD_DrawFunc_Band.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_Band.TabIndex = 36
        Me.CMD_DrawFunc_Band.Tag = "26"
        Me.CMD_DrawFunc_Band.Text = "Band"
        Me.CMD_DrawFunc_Band.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_Band, resources.GetString("CMD_DrawFunc_Band.ToolTip"))
        Me.CMD_DrawFunc_Band.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_OutlineDisolved
        '
        Me.CMD_DrawFunc_OutlineDisolved.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_OutlineDisolved.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_OutlineDisolved.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_OutlineDisolved.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_OutlineDisolved.Location = New System.Drawing.Point(0, 40)
        Me.CMD_DrawFunc_OutlineDisolved.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_OutlineDisolved.Name = "CMD_DrawFunc_OutlineDisolved"
        Me.CMD_DrawFunc_OutlineDisolved.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_OutlineDisolved.TabIndex = 37
        Me.CMD_DrawFunc_OutlineDisolved.Tag = "3"
        Me.CMD_DrawFunc_OutlineDisolved.Text = "OutlineDissolved"
        Me.CMD_DrawFunc_OutlineDisolved.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_OutlineDisolved, resources.GetString("CMD_DrawFunc_OutlineDisolved.ToolTip"))
        Me.CMD_DrawFunc_OutlineDisolved.UseVisualStyleBackColor = False
        '
        'CMD_DrawFunc_PLine
        '
        Me.CMD_DrawFunc_PLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.CMD_DrawFunc_PLine.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_DrawFunc_PLine.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_DrawFunc_PLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_DrawFunc_PLine.Location = New System.Drawing.Point(0, 18)
        Me.CMD_DrawFunc_PLine.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_DrawFunc_PLine.Name = "CMD_DrawFunc_PLine"
        Me.CMD_DrawFunc_PLine.Size = New System.Drawing.Size(140, 22)
        Me.CMD_DrawFunc_PLine.TabIndex = 38
        Me.CMD_DrawFunc_PLine.Tag = "5"
        Me.CMD_DrawFunc_PLine.Text = "Outline/Line"
        Me.CMD_DrawFunc_PLine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TTMain.SetToolTip(Me.CMD_DrawFunc_PLine, "zeichnet einen Linienzug entlang OOC-Flächengrenze/entlang" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "einer OOC-Linie.")
        Me.CMD_DrawFunc_PLine.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 18)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Geom"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMD_OOCObjectDrawFunc_New
        '
        Me.CMD_OOCObjectDrawFunc_New.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCObjectDrawFunc_New.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CMD_OOCObjectDrawFunc_New.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCObjectDrawFunc_New.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCObjectDrawFunc_New.Image = CType(resources.GetObject("CMD_OOCObjectDrawFunc_New.Image"), System.Drawing.Image)
        Me.CMD_OOCObjectDrawFunc_New.Location = New System.Drawing.Point(411, 0)
        Me.CMD_OOCObjectDrawFunc_New.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCObjectDrawFunc_New.Name = "CMD_OOCObjectDrawFunc_New"
        Me.CMD_OOCObjectDrawFunc_New.Size = New System.Drawing.Size(25, 45)
        Me.CMD_OOCObjectDrawFunc_New.TabIndex = 18
        Me.CMD_OOCObjectDrawFunc_New.UseVisualStyleBackColor = False
        '
        'DGV_OOCObjects
        '
        Me.DGV_OOCObjects.AllowDrop = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCObjects.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_OOCObjects.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_OOCObjects.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_OOCObjects.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_OOCObjects.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV_OOCObjects.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_OOCObjects.Location = New System.Drawing.Point(0, 0)
        Me.DGV_OOCObjects.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_OOCObjects.MultiSelect = False
        Me.DGV_OOCObjects.Name = "DGV_OOCObjects"
        Me.DGV_OOCObjects.RowHeadersVisible = False
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCObjects.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_OOCObjects.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCObjects.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV_OOCObjects.Size = New System.Drawing.Size(411, 838)
        Me.DGV_OOCObjects.TabIndex = 2
        '
        'TABMain_OOCTheme
        '
        Me.TABMain_OOCTheme.Controls.Add(Me.CMD_OOCThemesList_NewID)
        Me.TABMain_OOCTheme.Controls.Add(Me.CMD_OOCThemesList_SaveOverWrite)
        Me.TABMain_OOCTheme.Controls.Add(Me.CMD_OOCThemesList_SaveAsNew)
        Me.TABMain_OOCTheme.Controls.Add(Me.DGV_OOCThemesList)
        Me.TABMain_OOCTheme.Controls.Add(Me.CMD_OOCThemesList_Erase)
        Me.TABMain_OOCTheme.Location = New System.Drawing.Point(4, 25)
        Me.TABMain_OOCTheme.Margin = New System.Windows.Forms.Padding(0)
        Me.TABMain_OOCTheme.Name = "TABMain_OOCTheme"
        Me.TABMain_OOCTheme.Size = New System.Drawing.Size(436, 840)
        Me.TABMain_OOCTheme.TabIndex = 0
        Me.TABMain_OOCTheme.Text = "OoC Theme"
        Me.TABMain_OOCTheme.ToolTipText = "Themenkonfiguration"
        Me.TABMain_OOCTheme.UseVisualStyleBackColor = True
        '
        'CMD_OOCThemesList_NewID
        '
        Me.CMD_OOCThemesList_NewID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCThemesList_NewID.Enabled = False
        Me.CMD_OOCThemesList_NewID.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCThemesList_NewID.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCThemesList_NewID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCThemesList_NewID.Location = New System.Drawing.Point(454, 0)
        Me.CMD_OOCThemesList_NewID.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCThemesList_NewID.Name = "CMD_OOCThemesList_NewID"
        Me.CMD_OOCThemesList_NewID.Size = New System.Drawing.Size(65, 22)
        Me.CMD_OOCThemesList_NewID.TabIndex = 25
        Me.CMD_OOCThemesList_NewID.Text = "new ID"
        Me.CMD_OOCThemesList_NewID.UseVisualStyleBackColor = False
        '
        'CMD_OOCThemesList_SaveOverWrite
        '
        Me.CMD_OOCThemesList_SaveOverWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCThemesList_SaveOverWrite.Enabled = False
        Me.CMD_OOCThemesList_SaveOverWrite.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCThemesList_SaveOverWrite.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCThemesList_SaveOverWrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCThemesList_SaveOverWrite.Location = New System.Drawing.Point(454, 753)
        Me.CMD_OOCThemesList_SaveOverWrite.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCThemesList_SaveOverWrite.Name = "CMD_OOCThemesList_SaveOverWrite"
        Me.CMD_OOCThemesList_SaveOverWrite.Size = New System.Drawing.Size(65, 43)
        Me.CMD_OOCThemesList_SaveOverWrite.TabIndex = 24
        Me.CMD_OOCThemesList_SaveOverWrite.Text = "aktualisieren"
        Me.CMD_OOCThemesList_SaveOverWrite.UseVisualStyleBackColor = False
        '
        'CMD_OOCThemesList_SaveAsNew
        '
        Me.CMD_OOCThemesList_SaveAsNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCThemesList_SaveAsNew.Enabled = False
        Me.CMD_OOCThemesList_SaveAsNew.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCThemesList_SaveAsNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCThemesList_SaveAsNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCThemesList_SaveAsNew.Location = New System.Drawing.Point(454, 797)
        Me.CMD_OOCThemesList_SaveAsNew.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCThemesList_SaveAsNew.Name = "CMD_OOCThemesList_SaveAsNew"
        Me.CMD_OOCThemesList_SaveAsNew.Size = New System.Drawing.Size(65, 43)
        Me.CMD_OOCThemesList_SaveAsNew.TabIndex = 21
        Me.CMD_OOCThemesList_SaveAsNew.Text = "Als NEU sichern"
        Me.CMD_OOCThemesList_SaveAsNew.UseVisualStyleBackColor = False
        '
        'DGV_OOCThemesList
        '
        Me.DGV_OOCThemesList.AllowDrop = True
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCThemesList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_OOCThemesList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_OOCThemesList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_OOCThemesList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_OOCThemesList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV_OOCThemesList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_OOCThemesList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_OOCThemesList.Location = New System.Drawing.Point(0, 0)
        Me.DGV_OOCThemesList.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_OOCThemesList.MultiSelect = False
        Me.DGV_OOCThemesList.Name = "DGV_OOCThemesList"
        Me.DGV_OOCThemesList.RowHeadersVisible = False
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCThemesList.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_OOCThemesList.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCThemesList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_OOCThemesList.Size = New System.Drawing.Size(453, 840)
        Me.DGV_OOCThemesList.TabIndex = 20
        '
        'CMD_OOCThemesList_Erase
        '
        Me.CMD_OOCThemesList_Erase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCThemesList_Erase.Enabled = False
        Me.CMD_OOCThemesList_Erase.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCThemesList_Erase.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCThemesList_Erase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCThemesList_Erase.Location = New System.Drawing.Point(454, 730)
        Me.CMD_OOCThemesList_Erase.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCThemesList_Erase.Name = "CMD_OOCThemesList_Erase"
        Me.CMD_OOCThemesList_Erase.Size = New System.Drawing.Size(65, 22)
        Me.CMD_OOCThemesList_Erase.TabIndex = 19
        Me.CMD_OOCThemesList_Erase.Text = "Löschen"
        Me.CMD_OOCThemesList_Erase.UseVisualStyleBackColor = False
        '
        'TABMain_OOCDispRep
        '
        Me.TABMain_OOCDispRep.Controls.Add(Me.CMD_OOCDispRepsList_NewID)
        Me.TABMain_OOCDispRep.Controls.Add(Me.CMD_OOCDispRepsList_SaveOverWrite)
        Me.TABMain_OOCDispRep.Controls.Add(Me.CMD_OOCDispRepsList_SaveAsNew)
        Me.TABMain_OOCDispRep.Controls.Add(Me.DGV_OOCDispRepsList)
        Me.TABMain_OOCDispRep.Controls.Add(Me.CMD_OOCDispRepsList_Erase)
        Me.TABMain_OOCDispRep.Location = New System.Drawing.Point(4, 25)
        Me.TABMain_OOCDispRep.Margin = New System.Windows.Forms.Padding(0)
        Me.TABMain_OOCDispRep.Name = "TABMain_OOCDispRep"
        Me.TABMain_OOCDispRep.Size = New System.Drawing.Size(436, 840)
        Me.TABMain_OOCDispRep.TabIndex = 1
        Me.TABMain_OOCDispRep.Text = "OoC DispRep"
        Me.TABMain_OOCDispRep.ToolTipText = "DispRep (Display-Representations) konfig."
        Me.TABMain_OOCDispRep.UseVisualStyleBackColor = True
        '
        'CMD_OOCDispRepsList_NewID
        '
        Me.CMD_OOCDispRepsList_NewID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCDispRepsList_NewID.Enabled = False
        Me.CMD_OOCDispRepsList_NewID.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCDispRepsList_NewID.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCDispRepsList_NewID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCDispRepsList_NewID.Location = New System.Drawing.Point(454, 0)
        Me.CMD_OOCDispRepsList_NewID.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCDispRepsList_NewID.Name = "CMD_OOCDispRepsList_NewID"
        Me.CMD_OOCDispRepsList_NewID.Size = New System.Drawing.Size(65, 22)
        Me.CMD_OOCDispRepsList_NewID.TabIndex = 26
        Me.CMD_OOCDispRepsList_NewID.Text = "new ID"
        Me.CMD_OOCDispRepsList_NewID.UseVisualStyleBackColor = False
        '
        'CMD_OOCDispRepsList_SaveOverWrite
        '
        Me.CMD_OOCDispRepsList_SaveOverWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCDispRepsList_SaveOverWrite.Enabled = False
        Me.CMD_OOCDispRepsList_SaveOverWrite.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCDispRepsList_SaveOverWrite.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCDispRepsList_SaveOverWrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCDispRepsList_SaveOverWrite.Location = New System.Drawing.Point(454, 753)
        Me.CMD_OOCDispRepsList_SaveOverWrite.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCDispRepsList_SaveOverWrite.Name = "CMD_OOCDispRepsList_SaveOverWrite"
        Me.CMD_OOCDispRepsList_SaveOverWrite.Size = New System.Drawing.Size(65, 43)
        Me.CMD_OOCDispRepsList_SaveOverWrite.TabIndex = 23
        Me.CMD_OOCDispRepsList_SaveOverWrite.Text = "aktualisieren"
        Me.CMD_OOCDispRepsList_SaveOverWrite.UseVisualStyleBackColor = False
        '
        'CMD_OOCDispRepsList_SaveAsNew
        '
        Me.CMD_OOCDispRepsList_SaveAsNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCDispRepsList_SaveAsNew.Enabled = False
        Me.CMD_OOCDispRepsList_SaveAsNew.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCDispRepsList_SaveAsNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCDispRepsList_SaveAsNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCDispRepsList_SaveAsNew.Location = New System.Drawing.Point(454, 797)
        Me.CMD_OOCDispRepsList_SaveAsNew.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCDispRepsList_SaveAsNew.Name = "CMD_OOCDispRepsList_SaveAsNew"
        Me.CMD_OOCDispRepsList_SaveAsNew.Size = New System.Drawing.Size(65, 43)
        Me.CMD_OOCDispRepsList_SaveAsNew.TabIndex = 22
        Me.CMD_OOCDispRepsList_SaveAsNew.Text = "Als NEU sichern"
        Me.CMD_OOCDispRepsList_SaveAsNew.UseVisualStyleBackColor = False
        '
        'DGV_OOCDispRepsList
        '
        Me.DGV_OOCDispRepsList.AllowDrop = True
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCDispRepsList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_OOCDispRepsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_OOCDispRepsList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_OOCDispRepsList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_OOCDispRepsList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV_OOCDispRepsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_OOCDispRepsList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_OOCDispRepsList.Location = New System.Drawing.Point(0, 0)
        Me.DGV_OOCDispRepsList.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_OOCDispRepsList.MultiSelect = False
        Me.DGV_OOCDispRepsList.Name = "DGV_OOCDispRepsList"
        Me.DGV_OOCDispRepsList.RowHeadersVisible = False
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCDispRepsList.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_OOCDispRepsList.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCDispRepsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_OOCDispRepsList.Size = New System.Drawing.Size(453, 840)
        Me.DGV_OOCDispRepsList.TabIndex = 17
        '
        'CMD_OOCDispRepsList_Erase
        '
        Me.CMD_OOCDispRepsList_Erase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCDispRepsList_Erase.Enabled = False
        Me.CMD_OOCDispRepsList_Erase.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCDispRepsList_Erase.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCDispRepsList_Erase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCDispRepsList_Erase.Location = New System.Drawing.Point(454, 730)
        Me.CMD_OOCDispRepsList_Erase.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCDispRepsList_Erase.Name = "CMD_OOCDispRepsList_Erase"
        Me.CMD_OOCDispRepsList_Erase.Size = New System.Drawing.Size(65, 22)
        Me.CMD_OOCDispRepsList_Erase.TabIndex = 16
        Me.CMD_OOCDispRepsList_Erase.Text = "Löschen"
        Me.CMD_OOCDispRepsList_Erase.UseVisualStyleBackColor = False
        '
        'TABMain_OOCObject
        '
        Me.TABMain_OOCObject.Controls.Add(Me.CMD_OOCObjectsList_NewID)
        Me.TABMain_OOCObject.Controls.Add(Me.CMD_OOCObjectsList_SaveOverWrite)
        Me.TABMain_OOCObject.Controls.Add(Me.CMD_OOCObjectsList_SaveAsNew)
        Me.TABMain_OOCObject.Controls.Add(Me.CMD_OOCObjectsList_Erase)
        Me.TABMain_OOCObject.Controls.Add(Me.DGV_OOCObjectsList)
        Me.TABMain_OOCObject.Location = New System.Drawing.Point(4, 25)
        Me.TABMain_OOCObject.Name = "TABMain_OOCObject"
        Me.TABMain_OOCObject.Size = New System.Drawing.Size(436, 840)
        Me.TABMain_OOCObject.TabIndex = 3
        Me.TABMain_OOCObject.Text = "OoC Object"
        Me.TABMain_OOCObject.ToolTipText = "OoC Objects konfigurieren"
        Me.TABMain_OOCObject.UseVisualStyleBackColor = True
        '
        'CMD_OOCObjectsList_NewID
        '
        Me.CMD_OOCObjectsList_NewID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCObjectsList_NewID.Enabled = False
        Me.CMD_OOCObjectsList_NewID.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCObjectsList_NewID.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCObjectsList_NewID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCObjectsList_NewID.Location = New System.Drawing.Point(454, 0)
        Me.CMD_OOCObjectsList_NewID.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCObjectsList_NewID.Name = "CMD_OOCObjectsList_NewID"
        Me.CMD_OOCObjectsList_NewID.Size = New System.Drawing.Size(65, 22)
        Me.CMD_OOCObjectsList_NewID.TabIndex = 27
        Me.CMD_OOCObjectsList_NewID.Text = "new ID"
        Me.CMD_OOCObjectsList_NewID.UseVisualStyleBackColor = False
        '
        'CMD_OOCObjectsList_SaveOverWrite
        '
        Me.CMD_OOCObjectsList_SaveOverWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCObjectsList_SaveOverWrite.Enabled = False
        Me.CMD_OOCObjectsList_SaveOverWrite.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCObjectsList_SaveOverWrite.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCObjectsList_SaveOverWrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCObjectsList_SaveOverWrite.Location = New System.Drawing.Point(454, 753)
        Me.CMD_OOCObjectsList_SaveOverWrite.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCObjectsList_SaveOverWrite.Name = "CMD_OOCObjectsList_SaveOverWrite"
        Me.CMD_OOCObjectsList_SaveOverWrite.Size = New System.Drawing.Size(65, 43)
        Me.CMD_OOCObjectsList_SaveOverWrite.TabIndex = 26
        Me.CMD_OOCObjectsList_SaveOverWrite.Text = "aktualisieren"
        Me.CMD_OOCObjectsList_SaveOverWrite.UseVisualStyleBackColor = False
        '
        'CMD_OOCObjectsList_SaveAsNew
        '
        Me.CMD_OOCObjectsList_SaveAsNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCObjectsList_SaveAsNew.Enabled = False
        Me.CMD_OOCObjectsList_SaveAsNew.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCObjectsList_SaveAsNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCObjectsList_SaveAsNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCObjectsList_SaveAsNew.Location = New System.Drawing.Point(454, 797)
        Me.CMD_OOCObjectsList_SaveAsNew.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCObjectsList_SaveAsNew.Name = "CMD_OOCObjectsList_SaveAsNew"
        Me.CMD_OOCObjectsList_SaveAsNew.Size = New System.Drawing.Size(65, 43)
        Me.CMD_OOCObjectsList_SaveAsNew.TabIndex = 25
        Me.CMD_OOCObjectsList_SaveAsNew.Text = "Als NEU sichern"
        Me.CMD_OOCObjectsList_SaveAsNew.UseVisualStyleBackColor = False
        '
        'CMD_OOCObjectsList_Erase
        '
        Me.CMD_OOCObjectsList_Erase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCObjectsList_Erase.Enabled = False
        Me.CMD_OOCObjectsList_Erase.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCObjectsList_Erase.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCObjectsList_Erase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCObjectsList_Erase.Location = New System.Drawing.Point(454, 730)
        Me.CMD_OOCObjectsList_Erase.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCObjectsList_Erase.Name = "CMD_OOCObjectsList_Erase"
        Me.CMD_OOCObjectsList_Erase.Size = New System.Drawing.Size(65, 22)
        Me.CMD_OOCObjectsList_Erase.TabIndex = 24
        Me.CMD_OOCObjectsList_Erase.Text = "Löschen"
        Me.CMD_OOCObjectsList_Erase.UseVisualStyleBackColor = False
        '
        'DGV_OOCObjectsList
        '
        Me.DGV_OOCObjectsList.AllowDrop = True
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCObjectsList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_OOCObjectsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_OOCObjectsList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_OOCObjectsList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_OOCObjectsList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV_OOCObjectsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_OOCObjectsList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_OOCObjectsList.Location = New System.Drawing.Point(0, 0)
        Me.DGV_OOCObjectsList.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_OOCObjectsList.MultiSelect = False
        Me.DGV_OOCObjectsList.Name = "DGV_OOCObjectsList"
        Me.DGV_OOCObjectsList.RowHeadersVisible = False
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCObjectsList.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_OOCObjectsList.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCObjectsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_OOCObjectsList.Size = New System.Drawing.Size(453, 840)
        Me.DGV_OOCObjectsList.TabIndex = 18
        '
        'TABMain_OOCObjectAttribute
        '
        Me.TABMain_OOCObjectAttribute.Controls.Add(Me.CMD_OOCAttributesList_SaveOverWrite)
        Me.TABMain_OOCObjectAttribute.Controls.Add(Me.CMD_OOCAttributesList_SaveAsNew)
        Me.TABMain_OOCObjectAttribute.Controls.Add(Me.CMD_OOCAttributesList_Erase)
        Me.TABMain_OOCObjectAttribute.Controls.Add(Me.CMD_OOCAttributesList_NewID)
        Me.TABMain_OOCObjectAttribute.Controls.Add(Me.DGV_OOCAttributesList)
        Me.TABMain_OOCObjectAttribute.Location = New System.Drawing.Point(4, 25)
        Me.TABMain_OOCObjectAttribute.Name = "TABMain_OOCObjectAttribute"
        Me.TABMain_OOCObjectAttribute.Size = New System.Drawing.Size(436, 840)
        Me.TABMain_OOCObjectAttribute.TabIndex = 4
        Me.TABMain_OOCObjectAttribute.Text = "OoC Object Attributes"
        Me.TABMain_OOCObjectAttribute.ToolTipText = "OoC Attribute für ein OoC Object erstellen/konfigurieren"
        Me.TABMain_OOCObjectAttribute.UseVisualStyleBackColor = True
        '
        'CMD_OOCAttributesList_SaveOverWrite
        '
        Me.CMD_OOCAttributesList_SaveOverWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCAttributesList_SaveOverWrite.Enabled = False
        Me.CMD_OOCAttributesList_SaveOverWrite.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCAttributesList_SaveOverWrite.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCAttributesList_SaveOverWrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCAttributesList_SaveOverWrite.Location = New System.Drawing.Point(454, 753)
        Me.CMD_OOCAttributesList_SaveOverWrite.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCAttributesList_SaveOverWrite.Name = "CMD_OOCAttributesList_SaveOverWrite"
        Me.CMD_OOCAttributesList_SaveOverWrite.Size = New System.Drawing.Size(65, 43)
        Me.CMD_OOCAttributesList_SaveOverWrite.TabIndex = 31
        Me.CMD_OOCAttributesList_SaveOverWrite.Text = "aktualisieren"
        Me.CMD_OOCAttributesList_SaveOverWrite.UseVisualStyleBackColor = False
        '
        'CMD_OOCAttributesList_SaveAsNew
        '
        Me.CMD_OOCAttributesList_SaveAsNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCAttributesList_SaveAsNew.Enabled = False
        Me.CMD_OOCAttributesList_SaveAsNew.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCAttributesList_SaveAsNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCAttributesList_SaveAsNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCAttributesList_SaveAsNew.Location = New System.Drawing.Point(454, 797)
        Me.CMD_OOCAttributesList_SaveAsNew.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCAttributesList_SaveAsNew.Name = "CMD_OOCAttributesList_SaveAsNew"
        Me.CMD_OOCAttributesList_SaveAsNew.Size = New System.Drawing.Size(65, 43)
        Me.CMD_OOCAttributesList_SaveAsNew.TabIndex = pGridStyle3TextIndent
        Me.CMD_OOCAttributesList_SaveAsNew.Text = "Als NEU sichern"
        Me.CMD_OOCAttributesList_SaveAsNew.UseVisualStyleBackColor = False
        '
        'CMD_OOCAttributesList_Erase
        '
        Me.CMD_OOCAttributesList_Erase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCAttributesList_Erase.Enabled = False
        Me.CMD_OOCAttributesList_Erase.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCAttributesList_Erase.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCAttributesList_Erase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCAttributesList_Erase.Location = New System.Drawing.Point(454, 730)
        Me.CMD_OOCAttributesList_Erase.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCAttributesList_Erase.Name = "CMD_OOCAttributesList_Erase"
        Me.CMD_OOCAttributesList_Erase.Size = New System.Drawing.Size(65, 22)
        Me.CMD_OOCAttributesList_Erase.TabIndex = 29
        Me.CMD_OOCAttributesList_Erase.Text = "Löschen"
        Me.CMD_OOCAttributesList_Erase.UseVisualStyleBackColor = False
        '
        'CMD_OOCAttributesList_NewID
        '
        Me.CMD_OOCAttributesList_NewID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_OOCAttributesList_NewID.Enabled = False
        Me.CMD_OOCAttributesList_NewID.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CMD_OOCAttributesList_NewID.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.CMD_OOCAttributesList_NewID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_OOCAttributesList_NewID.Location = New System.Drawing.Point(454, 0)
        Me.CMD_OOCAttributesList_NewID.Margin = New System.Windows.Forms.Padding(0)
        Me.CMD_OOCAttributesList_NewID.Name = "CMD_OOCAttributesList_NewID"
        Me.CMD_OOCAttributesList_NewID.Size = New System.Drawing.Size(65, 22)
        Me.CMD_OOCAttributesList_NewID.TabIndex = 28
        Me.CMD_OOCAttributesList_NewID.Text = "new ID"
        Me.CMD_OOCAttributesList_NewID.UseVisualStyleBackColor = False
        '
        'DGV_OOCAttributesList
        '
        Me.DGV_OOCAttributesList.AllowDrop = True
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCAttributesList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_OOCAttributesList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_OOCAttributesList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGV_OOCAttributesList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_OOCAttributesList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGV_OOCAttributesList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_OOCAttributesList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_OOCAttributesList.Location = New System.Drawing.Point(0, 0)
        Me.DGV_OOCAttributesList.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_OOCAttributesList.MultiSelect = False
        Me.DGV_OOCAttributesList.Name = "DGV_OOCAttributesList"
        Me.DGV_OOCAttributesList.RowHeadersVisible = False
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCAttributesList.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DGV_OOCAttributesList.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_OOCAttributesList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_OOCAttributesList.Size = New System.Drawing.Size(453, 840)
        Me.DGV_OOCAttributesList.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(444, 22)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "OOC-Details"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PAN_Statusbar
        '
        Me.PAN_Statusbar.Controls.Add(Me.L_Statusbar)
        Me.PAN_Statusbar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PAN_Statusbar.Location = New System.Drawing.Point(0, 891)
        Me.PAN_Statusbar.Name = "PAN_Statusbar"
        Me.PAN_Statusbar.Size = New System.Drawing.Size(1250, 20)
        Me.PAN_Statusbar.TabIndex = 23
        '
        'L_Statusbar
        '
        Me.L_Statusbar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L_Statusbar.Location = New System.Drawing.Point(3, 4)
        Me.L_Statusbar.Name = "L_Statusbar"
        Me.L_Statusbar.Size = New System.Drawing.Size(1205, 13)
        Me.L_Statusbar.TabIndex = 0
        Me.L_Statusbar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UC_OOCConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PAN_Center)
        Me.Controls.Add(Me.SPLIT_Right)
        Me.Controls.Add(Me.PAN_Right)
        Me.Controls.Add(Me.SPLIT_Left)
        Me.Controls.Add(Me.PAN_Left)
        Me.Controls.Add(Me.PAN_Statusbar)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "UC_OOCConfig"
        Me.Size = New System.Drawing.Size(1250, 911)
        Me.PAN_Left.ResumeLayout(False)
        Me.PAN_OOCObjectTree.ResumeLayout(False)
        Me.PAN_Right.ResumeLayout(False)
        Me.PAN_Center.ResumeLayout(False)
        Me.TAB_Main.ResumeLayout(False)
        Me.TABMain_OOCDrawFunc.ResumeLayout(False)
        Me.PAN_OOCObjectDrawFuncAdd.ResumeLayout(False)
        CType(Me.DGV_OOCObjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TABMain_OOCTheme.ResumeLayout(False)
        CType(Me.DGV_OOCThemesList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TABMain_OOCDispRep.ResumeLayout(False)
        CType(Me.DGV_OOCDispRepsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TABMain_OOCObject.ResumeLayout(False)
        CType(Me.DGV_OOCObjectsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TABMain_OOCObjectAttribute.ResumeLayout(False)
        CType(Me.DGV_OOCAttributesList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PAN_Statusbar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
