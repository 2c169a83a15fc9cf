Partial Class FrmVehicles
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenVehicleDataFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveVehiclesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VehicleDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddNewVehicleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyCurrentVehicleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteCurrentVehicleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DsXmlVehicle = New VehicleTurningSystem.DsXmlVehicle()
        Me.DtVehicleDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DtVehicleDataBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.DtVehicleDataBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_CopyVehicle = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_expand = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ButtonPath = New System.Windows.Forms.Button()
        Me.ButtonExecute = New System.Windows.Forms.Button()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.VehicleNameTextBox = New System.Windows.Forms.TextBox()
        Me.VehicleId_text = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ComboVehicleUnits = New System.Windows.Forms.ComboBox()
        Me.VehicleUnitsTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.VehicleTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_LockToLock = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_MaxTurning = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_MaxSegAngle = New System.Windows.Forms.TextBox()
        Me.ComboBoxLastAxleSteeringType = New System.Windows.Forms.ComboBox()
        Me.TextBoxLastAxleSteeringType = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label_Width = New System.Windows.Forms.Label()
        Me.Label_Wheel = New System.Windows.Forms.Label()
        Me.Label_Vehicle = New System.Windows.Forms.Label()
        Me.Label_Width1 = New System.Windows.Forms.Label()
        Me.Label_F = New System.Windows.Forms.Label()
        Me.txt_Front = New System.Windows.Forms.TextBox()
        Me.Label_WB = New System.Windows.Forms.Label()
        Me.txt_Wheelbase = New System.Windows.Forms.TextBox()
        Me.Label_B = New System.Windows.Forms.Label()
        Me.txt_Back = New System.Windows.Forms.TextBox()
        Me.Label_H = New System.Windows.Forms.Label()
        Me.txtHitch = New System.Windows.Forms.TextBox()
        Me.txt_WheelWidth = New System.Windows.Forms.TextBox()
        Me.txt_VeichleWidth = New System.Windows.Forms.TextBox()
        Me.Label_Width2 = New System.Windows.Forms.Label()
        Me.Label_F2 = New System.Windows.Forms.Label()
        Me.txt_Front2 = New System.Windows.Forms.TextBox()
        Me.Label_WB2 = New System.Windows.Forms.Label()
        Me.txt_Wheelbase2 = New System.Windows.Forms.TextBox()
        Me.Label_B2 = New System.Windows.Forms.Label()
        Me.txt_Back2 = New System.Windows.Forms.TextBox()
        Me.Label_H2 = New System.Windows.Forms.Label()
        Me.txtHitch2 = New System.Windows.Forms.TextBox()
        Me.txt_WheelWidth_2 = New System.Windows.Forms.TextBox()
        Me.txt_VeichleWidth_2 = New System.Windows.Forms.TextBox()
        Me.Label_Width3 = New System.Windows.Forms.Label()
        Me.Label_F3 = New System.Windows.Forms.Label()
        Me.txt_Front3 = New System.Windows.Forms.TextBox()
        Me.Label_WB3 = New System.Windows.Forms.Label()
        Me.txt_Wheelbase3 = New System.Windows.Forms.TextBox()
        Me.Label_B3 = New System.Windows.Forms.Label()
        Me.txt_Back3 = New System.Windows.Forms.TextBox()
        Me.Label_H3 = New System.Windows.Forms.Label()
        Me.txtHitch3 = New System.Windows.Forms.TextBox()
        Me.txt_WheelWidth_3 = New System.Windows.Forms.TextBox()
        Me.txt_VeichleWidth_3 = New System.Windows.Forms.TextBox()
        Me.Label_Width4 = New System.Windows.Forms.Label()
        Me.Label_F4 = New System.Windows.Forms.Label()
        Me.txt_Front4 = New System.Windows.Forms.TextBox()
        Me.Label_WB4 = New System.Windows.Forms.Label()
        Me.txt_Wheelbase4 = New System.Windows.Forms.TextBox()
        Me.Label_B4 = New System.Windows.Forms.Label()
        Me.txt_Back4 = New System.Windows.Forms.TextBox()
        Me.Label_H4 = New System.Windows.Forms.Label()
        Me.txtHitch4 = New System.Windows.Forms.TextBox()
        Me.txt_WheelWidth_4 = New System.Windows.Forms.TextBox()
        Me.txt_VeichleWidth_4 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ComboPathUnits = New System.Windows.Forms.ComboBox()
        Me.Chk_reverse = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_Speed = New System.Windows.Forms.TextBox()
        Me.ComboSpeed = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chk_PlotVehicle = New System.Windows.Forms.CheckBox()
        Me.chk_onlyFirstandLast = New System.Windows.Forms.CheckBox()
        Me.chk_plotSweep = New System.Windows.Forms.CheckBox()
        Me.chk_plotEnvelope = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_plotSpacing = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Chart_Speed_II = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Chart_Turn_II = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnImage = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.pbUserImage = New System.Windows.Forms.PictureBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        CType(Me.DsXmlVehicle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtVehicleDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtVehicleDataBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.DtVehicleDataBindingNavigator.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Speed_II, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Turn_II, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbUserImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem_File, Me.VehicleDataToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(780, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem_File
        '
        Me.FileToolStripMenuItem_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewFileToolStripMenuItem, Me.OpenVehicleDataFileToolStripMenuItem, Me.ToolStripMenuItem2, Me.SaveVehiclesToolStripMenuItem1, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem3, Me.PrintToolStripMenuItem})
        Me.FileToolStripMenuItem_File.Name = "FileToolStripMenuItem_File"
        Me.FileToolStripMenuItem_File.Text = "&File"
        '
        'NewFileToolStripMenuItem
        '
        Me.NewFileToolStripMenuItem.Name = "NewFileToolStripMenuItem"
        Me.NewFileToolStripMenuItem.Text = "&New Vehicle Data File..."
        '
        'OpenVehicleDataFileToolStripMenuItem
        '
        Me.OpenVehicleDataFileToolStripMenuItem.Name = "OpenVehicleDataFileToolStripMenuItem"
        Me.OpenVehicleDataFileToolStripMenuItem.Text = "&Open Vehicle Data File..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'SaveVehiclesToolStripMenuItem1
        '
        Me.SaveVehiclesToolStripMenuItem1.Name = "SaveVehiclesToolStripMenuItem1"
        Me.SaveVehiclesToolStripMenuItem1.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Text = "Save &As..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Text = "&Print Chart..."
        '
        'VehicleDataToolStripMenuItem
        '
        Me.VehicleDataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewVehicleToolStripMenuItem, Me.CopyCurrentVehicleToolStripMenuItem, Me.ToolStripMenuItem1, Me.DeleteCurrentVehicleToolStripMenuItem})
        Me.VehicleDataToolStripMenuItem.Name = "VehicleDataToolStripMenuItem"
        Me.VehicleDataToolStripMenuItem.Text = "&Vehicle Data"
        '
        'AddNewVehicleToolStripMenuItem
        '
        Me.AddNewVehicleToolStripMenuItem.Name = "AddNewVehicleToolStripMenuItem"
        Me.AddNewVehicleToolStripMenuItem.Text = "&Add New Vehicle"
        '
        'CopyCurrentVehicleToolStripMenuItem
        '
        Me.CopyCurrentVehicleToolStripMenuItem.Name = "CopyCurrentVehicleToolStripMenuItem"
        Me.CopyCurrentVehicleToolStripMenuItem.Text = "&Copy Current Vehicle"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'DeleteCurrentVehicleToolStripMenuItem
        '
        Me.DeleteCurrentVehicleToolStripMenuItem.Name = "DeleteCurrentVehicleToolStripMenuItem"
        Me.DeleteCurrentVehicleToolStripMenuItem.Text = "&Delete Current Vehicle"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Text = "&Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Help &Contents"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'DsXmlVehicle
        '
        Me.DsXmlVehicle.DataSetName = "DsXmlVehicle"
        '
        'DtVehicleDataBindingSource
        '
        Me.DtVehicleDataBindingSource.DataMember = "dtVehicleData"
        Me.DtVehicleDataBindingSource.DataSource = Me.DsXmlVehicle
        '
        'DtVehicleDataBindingNavigator
        '
        Me.DtVehicleDataBindingNavigator.AddNewItem = Nothing
        Me.DtVehicleDataBindingNavigator.BindingSource = Me.DtVehicleDataBindingSource
        Me.DtVehicleDataBindingNavigator.CountItem = Me.BindingNavigatorCountItem
        Me.DtVehicleDataBindingNavigator.DeleteItem = Nothing
        Me.DtVehicleDataBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.DtVehicleDataBindingNavigatorSaveItem, Me.ToolStripSeparator1, Me.ToolStripButton_CopyVehicle, Me.ToolStripButton_Print, Me.ToolStripButton_expand})
        Me.DtVehicleDataBindingNavigator.Location = New System.Drawing.Point(0, 24)
        Me.DtVehicleDataBindingNavigator.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.DtVehicleDataBindingNavigator.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.DtVehicleDataBindingNavigator.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.DtVehicleDataBindingNavigator.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.DtVehicleDataBindingNavigator.Name = "DtVehicleDataBindingNavigator"
        Me.DtVehicleDataBindingNavigator.PositionItem = Me.BindingNavigatorPositionItem
        Me.DtVehicleDataBindingNavigator.Size = New System.Drawing.Size(780, 25)
        Me.DtVehicleDataBindingNavigator.TabIndex = 1
        Me.DtVehicleDataBindingNavigator.Text = "BindingNavigator1"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.Text = "|<"
        Me.BindingNavigatorMoveFirstItem.ToolTipText = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.Text = "<"
        Me.BindingNavigatorMovePreviousItem.ToolTipText = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.Text = ">"
        Me.BindingNavigatorMoveNextItem.ToolTipText = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.Text = ">|"
        Me.BindingNavigatorMoveLastItem.ToolTipText = "Move last"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.Text = "Add"
        Me.BindingNavigatorAddNewItem.ToolTipText = "Add new vehicle"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.Text = "Delete"
        Me.BindingNavigatorDeleteItem.ToolTipText = "Delete current vehicle"
        '
        'DtVehicleDataBindingNavigatorSaveItem
        '
        Me.DtVehicleDataBindingNavigatorSaveItem.Name = "DtVehicleDataBindingNavigatorSaveItem"
        Me.DtVehicleDataBindingNavigatorSaveItem.Text = "Save"
        Me.DtVehicleDataBindingNavigatorSaveItem.ToolTipText = "Save vehicle data"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton_CopyVehicle
        '
        Me.ToolStripButton_CopyVehicle.Name = "ToolStripButton_CopyVehicle"
        Me.ToolStripButton_CopyVehicle.Text = "Copy"
        Me.ToolStripButton_CopyVehicle.ToolTipText = "Copy current vehicle"
        '
        'ToolStripButton_Print
        '
        Me.ToolStripButton_Print.Name = "ToolStripButton_Print"
        Me.ToolStripButton_Print.Text = "Print"
        Me.ToolStripButton_Print.ToolTipText = "Print the chart of the selected tab"
        '
        'ToolStripButton_expand
        '
        Me.ToolStripButton_expand.CheckOnClick = True
        Me.ToolStripButton_expand.Name = "ToolStripButton_expand"
        Me.ToolStripButton_expand.Text = "Collapse"
        Me.ToolStripButton_expand.ToolTipText = "Collapse or expand the window"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(780, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 16)
        Me.ToolStripProgressBar1.Visible = False
        '
        'ButtonPath
        '
        Me.ButtonPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPath.Location = New System.Drawing.Point(540, 25)
        Me.ButtonPath.Name = "ButtonPath"
        Me.ButtonPath.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPath.TabIndex = 2
        Me.ButtonPath.Text = "Select Path"
        '
        'ButtonExecute
        '
        Me.ButtonExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExecute.Location = New System.Drawing.Point(620, 25)
        Me.ButtonExecute.Name = "ButtonExecute"
        Me.ButtonExecute.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExecute.TabIndex = 3
        Me.ButtonExecute.Text = "Execute"
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExit.Location = New System.Drawing.Point(700, 25)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExit.TabIndex = 4
        Me.ButtonExit.Text = "Exit"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(780, 529)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.TextBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(772, 503)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Vehicle Data"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 484)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Vehicles"
        '
        'ListBox1
        '
        Me.ListBox1.DataSource = Me.DtVehicleDataBindingSource
        Me.ListBox1.DisplayMember = "VehicleName"
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.Location = New System.Drawing.Point(3, 16)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(184, 465)
        Me.ListBox1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VehicleNameTextBox)
        Me.GroupBox2.Controls.Add(Me.VehicleId_text)
        Me.GroupBox2.Location = New System.Drawing.Point(202, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 50)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Vehicle Name / ID"
        '
        'VehicleNameTextBox
        '
        Me.VehicleNameTextBox.Location = New System.Drawing.Point(8, 20)
        Me.VehicleNameTextBox.Name = "VehicleNameTextBox"
        Me.VehicleNameTextBox.Size = New System.Drawing.Size(270, 20)
        Me.VehicleNameTextBox.TabIndex = 0
        Me.VehicleNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "VehicleName", True))
        '
        'VehicleId_text
        '
        Me.VehicleId_text.ReadOnly = True
        Me.VehicleId_text.Location = New System.Drawing.Point(284, 20)
        Me.VehicleId_text.Name = "VehicleId_text"
        Me.VehicleId_text.Size = New System.Drawing.Size(68, 20)
        Me.VehicleId_text.TabIndex = 1
        Me.VehicleId_text.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "VehicleID", True))
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ComboVehicleUnits)
        Me.GroupBox5.Controls.Add(Me.VehicleUnitsTextBox)
        Me.GroupBox5.Location = New System.Drawing.Point(568, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(194, 50)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Vehicle Units"
        '
        'ComboVehicleUnits
        '
        Me.ComboVehicleUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboVehicleUnits.FormattingEnabled = True
        Me.ComboVehicleUnits.Location = New System.Drawing.Point(8, 20)
        Me.ComboVehicleUnits.Name = "ComboVehicleUnits"
        Me.ComboVehicleUnits.Size = New System.Drawing.Size(178, 21)
        Me.ComboVehicleUnits.TabIndex = 0
        Me.ComboVehicleUnits.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.DtVehicleDataBindingSource, "VehicleUnits", True))
        '
        'VehicleUnitsTextBox
        '
        Me.VehicleUnitsTextBox.Visible = False
        Me.VehicleUnitsTextBox.Location = New System.Drawing.Point(8, 20)
        Me.VehicleUnitsTextBox.Name = "VehicleUnitsTextBox"
        Me.VehicleUnitsTextBox.Size = New System.Drawing.Size(40, 20)
        Me.VehicleUnitsTextBox.TabIndex = 1
        Me.VehicleUnitsTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "VehicleUnits", True))
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.VehicleTypeComboBox)
        Me.GroupBox8.Controls.Add(Me.Image1)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Location = New System.Drawing.Point(202, 62)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(360, 150)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Vehicle Type"
        '
        'VehicleTypeComboBox
        '
        Me.VehicleTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VehicleTypeComboBox.FormattingEnabled = True
        Me.VehicleTypeComboBox.Location = New System.Drawing.Point(8, 20)
        Me.VehicleTypeComboBox.Name = "VehicleTypeComboBox"
        Me.VehicleTypeComboBox.Size = New System.Drawing.Size(344, 21)
        Me.VehicleTypeComboBox.TabIndex = 0
        Me.VehicleTypeComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.DtVehicleDataBindingSource, "VehicleType", True))
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image1.Location = New System.Drawing.Point(8, 48)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(230, 94)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Image1.TabIndex = 1
        Me.Image1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(244, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 94)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Total Length:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txt_LockToLock)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.txt_MaxTurning)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txt_MaxSegAngle)
        Me.GroupBox4.Controls.Add(Me.ComboBoxLastAxleSteeringType)
        Me.GroupBox4.Controls.Add(Me.TextBoxLastAxleSteeringType)
        Me.GroupBox4.Location = New System.Drawing.Point(568, 62)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(194, 150)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Steering"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Lock to lock (s)"
        '
        'txt_LockToLock
        '
        Me.txt_LockToLock.Location = New System.Drawing.Point(128, 20)
        Me.txt_LockToLock.Name = "txt_LockToLock"
        Me.txt_LockToLock.Size = New System.Drawing.Size(58, 20)
        Me.txt_LockToLock.TabIndex = 1
        Me.txt_LockToLock.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "LockToLock", True))
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Max turning angle"
        '
        'txt_MaxTurning
        '
        Me.txt_MaxTurning.Location = New System.Drawing.Point(128, 46)
        Me.txt_MaxTurning.Name = "txt_MaxTurning"
        Me.txt_MaxTurning.Size = New System.Drawing.Size(58, 20)
        Me.txt_MaxTurning.TabIndex = 3
        Me.txt_MaxTurning.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "MaxTurningAngle", True))
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Max segment angle"
        '
        'txt_MaxSegAngle
        '
        Me.txt_MaxSegAngle.Location = New System.Drawing.Point(128, 72)
        Me.txt_MaxSegAngle.Name = "txt_MaxSegAngle"
        Me.txt_MaxSegAngle.Size = New System.Drawing.Size(58, 20)
        Me.txt_MaxSegAngle.TabIndex = 5
        Me.txt_MaxSegAngle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "MaxSegmentAngle", True))
        '
        'ComboBoxLastAxleSteeringType
        '
        Me.ComboBoxLastAxleSteeringType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLastAxleSteeringType.FormattingEnabled = True
        Me.ComboBoxLastAxleSteeringType.Location = New System.Drawing.Point(8, 100)
        Me.ComboBoxLastAxleSteeringType.Name = "ComboBoxLastAxleSteeringType"
        Me.ComboBoxLastAxleSteeringType.Size = New System.Drawing.Size(178, 21)
        Me.ComboBoxLastAxleSteeringType.TabIndex = 6
        Me.ComboBoxLastAxleSteeringType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.DtVehicleDataBindingSource, "LastAxleSteeringType", True))
        '
        'TextBoxLastAxleSteeringType
        '
        Me.TextBoxLastAxleSteeringType.Visible = False
        Me.TextBoxLastAxleSteeringType.Location = New System.Drawing.Point(8, 124)
        Me.TextBoxLastAxleSteeringType.Name = "TextBoxLastAxleSteeringType"
        Me.TextBoxLastAxleSteeringType.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxLastAxleSteeringType.TabIndex = 7
        Me.TextBoxLastAxleSteeringType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "LastAxleSteeringType", True))
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label_Width)
        Me.GroupBox3.Controls.Add(Me.Label_Wheel)
        Me.GroupBox3.Controls.Add(Me.Label_Vehicle)
        Me.GroupBox3.Controls.Add(Me.Label_Width1)
        Me.GroupBox3.Controls.Add(Me.Label_F)
        Me.GroupBox3.Controls.Add(Me.txt_Front)
        Me.GroupBox3.Controls.Add(Me.Label_WB)
        Me.GroupBox3.Controls.Add(Me.txt_Wheelbase)
        Me.GroupBox3.Controls.Add(Me.Label_B)
        Me.GroupBox3.Controls.Add(Me.txt_Back)
        Me.GroupBox3.Controls.Add(Me.Label_H)
        Me.GroupBox3.Controls.Add(Me.txtHitch)
        Me.GroupBox3.Controls.Add(Me.txt_WheelWidth)
        Me.GroupBox3.Controls.Add(Me.txt_VeichleWidth)
        Me.GroupBox3.Controls.Add(Me.Label_Width2)
        Me.GroupBox3.Controls.Add(Me.Label_F2)
        Me.GroupBox3.Controls.Add(Me.txt_Front2)
        Me.GroupBox3.Controls.Add(Me.Label_WB2)
        Me.GroupBox3.Controls.Add(Me.txt_Wheelbase2)
        Me.GroupBox3.Controls.Add(Me.Label_B2)
        Me.GroupBox3.Controls.Add(Me.txt_Back2)
        Me.GroupBox3.Controls.Add(Me.Label_H2)
        Me.GroupBox3.Controls.Add(Me.txtHitch2)
        Me.GroupBox3.Controls.Add(Me.txt_WheelWidth_2)
        Me.GroupBox3.Controls.Add(Me.txt_VeichleWidth_2)
        Me.GroupBox3.Controls.Add(Me.Label_Width3)
        Me.GroupBox3.Controls.Add(Me.Label_F3)
        Me.GroupBox3.Controls.Add(Me.txt_Front3)
        Me.GroupBox3.Controls.Add(Me.Label_WB3)
        Me.GroupBox3.Controls.Add(Me.txt_Wheelbase3)
        Me.GroupBox3.Controls.Add(Me.Label_B3)
        Me.GroupBox3.Controls.Add(Me.txt_Back3)
        Me.GroupBox3.Controls.Add(Me.Label_H3)
        Me.GroupBox3.Controls.Add(Me.txtHitch3)
        Me.GroupBox3.Controls.Add(Me.txt_WheelWidth_3)
        Me.GroupBox3.Controls.Add(Me.txt_VeichleWidth_3)
        Me.GroupBox3.Controls.Add(Me.Label_Width4)
        Me.GroupBox3.Controls.Add(Me.Label_F4)
        Me.GroupBox3.Controls.Add(Me.txt_Front4)
        Me.GroupBox3.Controls.Add(Me.Label_WB4)
        Me.GroupBox3.Controls.Add(Me.txt_Wheelbase4)
        Me.GroupBox3.Controls.Add(Me.Label_B4)
        Me.GroupBox3.Controls.Add(Me.txt_Back4)
        Me.GroupBox3.Controls.Add(Me.Label_H4)
        Me.GroupBox3.Controls.Add(Me.txtHitch4)
        Me.GroupBox3.Controls.Add(Me.txt_WheelWidth_4)
        Me.GroupBox3.Controls.Add(Me.txt_VeichleWidth_4)
        Me.GroupBox3.Location = New System.Drawing.Point(202, 218)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(560, 146)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dimensions"
        '
        'Label_Width
        '
        Me.Label_Width.Location = New System.Drawing.Point(322, 18)
        Me.Label_Width.Name = "Label_Width"
        Me.Label_Width.Size = New System.Drawing.Size(52, 13)
        Me.Label_Width.Text = "Width:"
        '
        'Label_Wheel
        '
        Me.Label_Wheel.Location = New System.Drawing.Point(380, 18)
        Me.Label_Wheel.Name = "Label_Wheel"
        Me.Label_Wheel.Size = New System.Drawing.Size(60, 13)
        Me.Label_Wheel.Text = "Wheel"
        '
        'Label_Vehicle
        '
        Me.Label_Vehicle.Location = New System.Drawing.Point(446, 18)
        Me.Label_Vehicle.Name = "Label_Vehicle"
        Me.Label_Vehicle.Size = New System.Drawing.Size(60, 13)
        Me.Label_Vehicle.Text = "Vehicle"
        '
        'Label_Width1
        '
        Me.Label_Width1.Location = New System.Drawing.Point(6, 41)
        Me.Label_Width1.Name = "Label_Width1"
        Me.Label_Width1.Size = New System.Drawing.Size(24, 13)
        Me.Label_Width1.Text = "#1"
        '
        'Label_F
        '
        Me.Label_F.Location = New System.Drawing.Point(32, 41)
        Me.Label_F.Name = "Label_F"
        Me.Label_F.Size = New System.Drawing.Size(24, 13)
        Me.Label_F.Text = "F"
        '
        'txt_Front
        '
        Me.txt_Front.Location = New System.Drawing.Point(56, 38)
        Me.txt_Front.Name = "txt_Front"
        Me.txt_Front.Size = New System.Drawing.Size(50, 20)
        Me.txt_Front.TabIndex = 5
        Me.txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Front_0", True))
        '
        'Label_WB
        '
        Me.Label_WB.Location = New System.Drawing.Point(110, 41)
        Me.Label_WB.Name = "Label_WB"
        Me.Label_WB.Size = New System.Drawing.Size(30, 13)
        Me.Label_WB.Text = "WB"
        '
        'txt_Wheelbase
        '
        Me.txt_Wheelbase.Location = New System.Drawing.Point(140, 38)
        Me.txt_Wheelbase.Name = "txt_Wheelbase"
        Me.txt_Wheelbase.Size = New System.Drawing.Size(50, 20)
        Me.txt_Wheelbase.TabIndex = 7
        Me.txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Wheelbase_0", True))
        '
        'Label_B
        '
        Me.Label_B.Location = New System.Drawing.Point(194, 41)
        Me.Label_B.Name = "Label_B"
        Me.Label_B.Size = New System.Drawing.Size(24, 13)
        Me.Label_B.Text = "B"
        '
        'txt_Back
        '
        Me.txt_Back.Location = New System.Drawing.Point(218, 38)
        Me.txt_Back.Name = "txt_Back"
        Me.txt_Back.Size = New System.Drawing.Size(50, 20)
        Me.txt_Back.TabIndex = 9
        Me.txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Back_0", True))
        '
        'Label_H
        '
        Me.Label_H.Location = New System.Drawing.Point(272, 41)
        Me.Label_H.Name = "Label_H"
        Me.Label_H.Size = New System.Drawing.Size(24, 13)
        Me.Label_H.Text = "H"
        '
        'txtHitch
        '
        Me.txtHitch.Location = New System.Drawing.Point(296, 38)
        Me.txtHitch.Name = "txtHitch"
        Me.txtHitch.Size = New System.Drawing.Size(50, 20)
        Me.txtHitch.TabIndex = 11
        Me.txtHitch.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Hitch_0", True))
        '
        'txt_WheelWidth
        '
        Me.txt_WheelWidth.Location = New System.Drawing.Point(380, 38)
        Me.txt_WheelWidth.Name = "txt_WheelWidth"
        Me.txt_WheelWidth.Size = New System.Drawing.Size(60, 20)
        Me.txt_WheelWidth.TabIndex = 12
        Me.txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Width_0", True))
        '
        'txt_VeichleWidth
        '
        Me.txt_VeichleWidth.Location = New System.Drawing.Point(446, 38)
        Me.txt_VeichleWidth.Name = "txt_VeichleWidth"
        Me.txt_VeichleWidth.Size = New System.Drawing.Size(60, 20)
        Me.txt_VeichleWidth.TabIndex = 13
        Me.txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "VehicleWidth_0", True))
        '
        'Label_Width2
        '
        Me.Label_Width2.Location = New System.Drawing.Point(6, 67)
        Me.Label_Width2.Name = "Label_Width2"
        Me.Label_Width2.Size = New System.Drawing.Size(24, 13)
        Me.Label_Width2.Text = "#2"
        '
        'Label_F2
        '
        Me.Label_F2.Location = New System.Drawing.Point(32, 67)
        Me.Label_F2.Name = "Label_F2"
        Me.Label_F2.Size = New System.Drawing.Size(24, 13)
        Me.Label_F2.Text = "F2"
        '
        'txt_Front2
        '
        Me.txt_Front2.Location = New System.Drawing.Point(56, 64)
        Me.txt_Front2.Name = "txt_Front2"
        Me.txt_Front2.Size = New System.Drawing.Size(50, 20)
        Me.txt_Front2.TabIndex = 16
        Me.txt_Front2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Front_1", True))
        '
        'Label_WB2
        '
        Me.Label_WB2.Location = New System.Drawing.Point(110, 67)
        Me.Label_WB2.Name = "Label_WB2"
        Me.Label_WB2.Size = New System.Drawing.Size(30, 13)
        Me.Label_WB2.Text = "WB2"
        '
        'txt_Wheelbase2
        '
        Me.txt_Wheelbase2.Location = New System.Drawing.Point(140, 64)
        Me.txt_Wheelbase2.Name = "txt_Wheelbase2"
        Me.txt_Wheelbase2.Size = New System.Drawing.Size(50, 20)
        Me.txt_Wheelbase2.TabIndex = 18
        Me.txt_Wheelbase2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Wheelbase_1", True))
        '
        'Label_B2
        '
        Me.Label_B2.Location = New System.Drawing.Point(194, 67)
        Me.Label_B2.Name = "Label_B2"
        Me.Label_B2.Size = New System.Drawing.Size(24, 13)
        Me.Label_B2.Text = "B2"
        '
        'txt_Back2
        '
        Me.txt_Back2.Location = New System.Drawing.Point(218, 64)
        Me.txt_Back2.Name = "txt_Back2"
        Me.txt_Back2.Size = New System.Drawing.Size(50, 20)
        Me.txt_Back2.TabIndex = 20
        Me.txt_Back2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Back_1", True))
        '
        'Label_H2
        '
        Me.Label_H2.Location = New System.Drawing.Point(272, 67)
        Me.Label_H2.Name = "Label_H2"
        Me.Label_H2.Size = New System.Drawing.Size(24, 13)
        Me.Label_H2.Text = "H2"
        '
        'txtHitch2
        '
        Me.txtHitch2.Location = New System.Drawing.Point(296, 64)
        Me.txtHitch2.Name = "txtHitch2"
        Me.txtHitch2.Size = New System.Drawing.Size(50, 20)
        Me.txtHitch2.TabIndex = 22
        Me.txtHitch2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Hitch_1", True))
        '
        'txt_WheelWidth_2
        '
        Me.txt_WheelWidth_2.Location = New System.Drawing.Point(380, 64)
        Me.txt_WheelWidth_2.Name = "txt_WheelWidth_2"
        Me.txt_WheelWidth_2.Size = New System.Drawing.Size(60, 20)
        Me.txt_WheelWidth_2.TabIndex = 23
        Me.txt_WheelWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Width_1", True))
        '
        'txt_VeichleWidth_2
        '
        Me.txt_VeichleWidth_2.Location = New System.Drawing.Point(446, 64)
        Me.txt_VeichleWidth_2.Name = "txt_VeichleWidth_2"
        Me.txt_VeichleWidth_2.Size = New System.Drawing.Size(60, 20)
        Me.txt_VeichleWidth_2.TabIndex = 24
        Me.txt_VeichleWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "VehicleWidth_1", True))
        '
        'Label_Width3
        '
        Me.Label_Width3.Location = New System.Drawing.Point(6, 93)
        Me.Label_Width3.Name = "Label_Width3"
        Me.Label_Width3.Size = New System.Drawing.Size(24, 13)
        Me.Label_Width3.Text = "#3"
        '
        'Label_F3
        '
        Me.Label_F3.Location = New System.Drawing.Point(32, 93)
        Me.Label_F3.Name = "Label_F3"
        Me.Label_F3.Size = New System.Drawing.Size(24, 13)
        Me.Label_F3.Text = "F3"
        '
        'txt_Front3
        '
        Me.txt_Front3.Location = New System.Drawing.Point(56, 90)
        Me.txt_Front3.Name = "txt_Front3"
        Me.txt_Front3.Size = New System.Drawing.Size(50, 20)
        Me.txt_Front3.TabIndex = 27
        Me.txt_Front3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Front_3", True))
        '
        'Label_WB3
        '
        Me.Label_WB3.Location = New System.Drawing.Point(110, 93)
        Me.Label_WB3.Name = "Label_WB3"
        Me.Label_WB3.Size = New System.Drawing.Size(30, 13)
        Me.Label_WB3.Text = "WB3"
        '
        'txt_Wheelbase3
        '
        Me.txt_Wheelbase3.Location = New System.Drawing.Point(140, 90)
        Me.txt_Wheelbase3.Name = "txt_Wheelbase3"
        Me.txt_Wheelbase3.Size = New System.Drawing.Size(50, 20)
        Me.txt_Wheelbase3.TabIndex = 29
        Me.txt_Wheelbase3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Wheelbase_3", True))
        '
        'Label_B3
        '
        Me.Label_B3.Location = New System.Drawing.Point(194, 93)
        Me.Label_B3.Name = "Label_B3"
        Me.Label_B3.Size = New System.Drawing.Size(24, 13)
        Me.Label_B3.Text = "B3"
        '
        'txt_Back3
        '
        Me.txt_Back3.Location = New System.Drawing.Point(218, 90)
        Me.txt_Back3.Name = "txt_Back3"
        Me.txt_Back3.Size = New System.Drawing.Size(50, 20)
        Me.txt_Back3.TabIndex = 31
        Me.txt_Back3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Back_3", True))
        '
        'Label_H3
        '
        Me.Label_H3.Location = New System.Drawing.Point(272, 93)
        Me.Label_H3.Name = "Label_H3"
        Me.Label_H3.Size = New System.Drawing.Size(24, 13)
        Me.Label_H3.Text = "H3"
        '
        'txtHitch3
        '
        Me.txtHitch3.Location = New System.Drawing.Point(296, 90)
        Me.txtHitch3.Name = "txtHitch3"
        Me.txtHitch3.Size = New System.Drawing.Size(50, 20)
        Me.txtHitch3.TabIndex = 33
        Me.txtHitch3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Wheelbase_2", True))
        '
        'txt_WheelWidth_3
        '
        Me.txt_WheelWidth_3.Location = New System.Drawing.Point(380, 90)
        Me.txt_WheelWidth_3.Name = "txt_WheelWidth_3"
        Me.txt_WheelWidth_3.Size = New System.Drawing.Size(60, 20)
        Me.txt_WheelWidth_3.TabIndex = 34
        Me.txt_WheelWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Width_3", True))
        '
        'txt_VeichleWidth_3
        '
        Me.txt_VeichleWidth_3.Location = New System.Drawing.Point(446, 90)
        Me.txt_VeichleWidth_3.Name = "txt_VeichleWidth_3"
        Me.txt_VeichleWidth_3.Size = New System.Drawing.Size(60, 20)
        Me.txt_VeichleWidth_3.TabIndex = 35
        Me.txt_VeichleWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "VehicleWidth_3", True))
        '
        'Label_Width4
        '
        Me.Label_Width4.Location = New System.Drawing.Point(6, 119)
        Me.Label_Width4.Name = "Label_Width4"
        Me.Label_Width4.Size = New System.Drawing.Size(24, 13)
        Me.Label_Width4.Text = "#4"
        '
        'Label_F4
        '
        Me.Label_F4.Location = New System.Drawing.Point(32, 119)
        Me.Label_F4.Name = "Label_F4"
        Me.Label_F4.Size = New System.Drawing.Size(24, 13)
        Me.Label_F4.Text = "F4"
        '
        'txt_Front4
        '
        Me.txt_Front4.Location = New System.Drawing.Point(56, 116)
        Me.txt_Front4.Name = "txt_Front4"
        Me.txt_Front4.Size = New System.Drawing.Size(50, 20)
        Me.txt_Front4.TabIndex = 38
        Me.txt_Front4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Front_5", True))
        '
        'Label_WB4
        '
        Me.Label_WB4.Location = New System.Drawing.Point(110, 119)
        Me.Label_WB4.Name = "Label_WB4"
        Me.Label_WB4.Size = New System.Drawing.Size(30, 13)
        Me.Label_WB4.Text = "WB4"
        '
        'txt_Wheelbase4
        '
        Me.txt_Wheelbase4.Location = New System.Drawing.Point(140, 116)
        Me.txt_Wheelbase4.Name = "txt_Wheelbase4"
        Me.txt_Wheelbase4.Size = New System.Drawing.Size(50, 20)
        Me.txt_Wheelbase4.TabIndex = 40
        Me.txt_Wheelbase4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Wheelbase_5", True))
        '
        'Label_B4
        '
        Me.Label_B4.Location = New System.Drawing.Point(194, 119)
        Me.Label_B4.Name = "Label_B4"
        Me.Label_B4.Size = New System.Drawing.Size(24, 13)
        Me.Label_B4.Text = "B4"
        '
        'txt_Back4
        '
        Me.txt_Back4.Location = New System.Drawing.Point(218, 116)
        Me.txt_Back4.Name = "txt_Back4"
        Me.txt_Back4.Size = New System.Drawing.Size(50, 20)
        Me.txt_Back4.TabIndex = 42
        Me.txt_Back4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Back_5", True))
        '
        'Label_H4
        '
        Me.Label_H4.Location = New System.Drawing.Point(272, 119)
        Me.Label_H4.Name = "Label_H4"
        Me.Label_H4.Size = New System.Drawing.Size(24, 13)
        Me.Label_H4.Text = "H4"
        '
        'txtHitch4
        '
        Me.txtHitch4.Location = New System.Drawing.Point(296, 116)
        Me.txtHitch4.Name = "txtHitch4"
        Me.txtHitch4.Size = New System.Drawing.Size(50, 20)
        Me.txtHitch4.TabIndex = 44
        Me.txtHitch4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Wheelbase_4", True))
        '
        'txt_WheelWidth_4
        '
        Me.txt_WheelWidth_4.Location = New System.Drawing.Point(380, 116)
        Me.txt_WheelWidth_4.Name = "txt_WheelWidth_4"
        Me.txt_WheelWidth_4.Size = New System.Drawing.Size(60, 20)
        Me.txt_WheelWidth_4.TabIndex = 45
        Me.txt_WheelWidth_4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "Width_5", True))
        '
        'txt_VeichleWidth_4
        '
        Me.txt_VeichleWidth_4.Location = New System.Drawing.Point(446, 116)
        Me.txt_VeichleWidth_4.Name = "txt_VeichleWidth_4"
        Me.txt_VeichleWidth_4.Size = New System.Drawing.Size(60, 20)
        Me.txt_VeichleWidth_4.TabIndex = 46
        Me.txt_VeichleWidth_4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "VehicleWidth_5", True))
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ComboPathUnits)
        Me.GroupBox6.Controls.Add(Me.Chk_reverse)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.txt_Speed)
        Me.GroupBox6.Controls.Add(Me.ComboSpeed)
        Me.GroupBox6.Location = New System.Drawing.Point(202, 370)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(270, 120)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Path Units / Speed"
        '
        'ComboPathUnits
        '
        Me.ComboPathUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPathUnits.FormattingEnabled = True
        Me.ComboPathUnits.Items.AddRange(New Object() {"", "m", "dm", "cm", "mm", "ft", "in"})
        Me.ComboPathUnits.Location = New System.Drawing.Point(8, 20)
        Me.ComboPathUnits.Name = "ComboPathUnits"
        Me.ComboPathUnits.Size = New System.Drawing.Size(90, 21)
        Me.ComboPathUnits.TabIndex = 0
        Me.ComboPathUnits.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", Global.VehicleTurningSystem.My.MySettings.Default, "ComboPathUnitsSelectedIndex", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        '
        'Chk_reverse
        '
        Me.Chk_reverse.AutoSize = True
        Me.Chk_reverse.Location = New System.Drawing.Point(110, 22)
        Me.Chk_reverse.Name = "Chk_reverse"
        Me.Chk_reverse.TabIndex = 1
        Me.Chk_reverse.Text = "Reverse path direction"
        Me.Chk_reverse.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Speed"
        '
        'txt_Speed
        '
        Me.txt_Speed.Location = New System.Drawing.Point(60, 52)
        Me.txt_Speed.Name = "txt_Speed"
        Me.txt_Speed.Size = New System.Drawing.Size(60, 20)
        Me.txt_Speed.TabIndex = 3
        Me.txt_Speed.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.VehicleTurningSystem.My.MySettings.Default, "Speed", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        '
        'ComboSpeed
        '
        Me.ComboSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSpeed.FormattingEnabled = True
        Me.ComboSpeed.Items.AddRange(New Object() {"km/h", "mph", "m/s"})
        Me.ComboSpeed.Location = New System.Drawing.Point(128, 51)
        Me.ComboSpeed.Name = "ComboSpeed"
        Me.ComboSpeed.Size = New System.Drawing.Size(80, 21)
        Me.ComboSpeed.TabIndex = 4
        Me.ComboSpeed.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", Global.VehicleTurningSystem.My.MySettings.Default, "ComboSpeedSelectedIndex", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chk_PlotVehicle)
        Me.GroupBox7.Controls.Add(Me.chk_onlyFirstandLast)
        Me.GroupBox7.Controls.Add(Me.chk_plotSweep)
        Me.GroupBox7.Controls.Add(Me.chk_plotEnvelope)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.txt_plotSpacing)
        Me.GroupBox7.Location = New System.Drawing.Point(478, 370)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(284, 120)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Plot"
        '
        'chk_PlotVehicle
        '
        Me.chk_PlotVehicle.AutoSize = True
        Me.chk_PlotVehicle.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.VehicleTurningSystem.My.MySettings.Default, "PlotVehicle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk_PlotVehicle.Location = New System.Drawing.Point(8, 20)
        Me.chk_PlotVehicle.Name = "chk_PlotVehicle"
        Me.chk_PlotVehicle.TabIndex = 0
        Me.chk_PlotVehicle.Text = "Plot vehicle"
        Me.chk_PlotVehicle.UseVisualStyleBackColor = True
        '
        'chk_onlyFirstandLast
        '
        Me.chk_onlyFirstandLast.AutoSize = True
        Me.chk_onlyFirstandLast.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.VehicleTurningSystem.My.MySettings.Default, "PlotOnlyFirstandLast", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk_onlyFirstandLast.Location = New System.Drawing.Point(140, 20)
        Me.chk_onlyFirstandLast.Name = "chk_onlyFirstandLast"
        Me.chk_onlyFirstandLast.TabIndex = 1
        Me.chk_onlyFirstandLast.Text = "Only first and last"
        Me.chk_onlyFirstandLast.UseVisualStyleBackColor = True
        '
        'chk_plotSweep
        '
        Me.chk_plotSweep.AutoSize = True
        Me.chk_plotSweep.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.VehicleTurningSystem.My.MySettings.Default, "PlotSweep", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk_plotSweep.Location = New System.Drawing.Point(8, 44)
        Me.chk_plotSweep.Name = "chk_plotSweep"
        Me.chk_plotSweep.TabIndex = 2
        Me.chk_plotSweep.Text = "Plot sweep lines"
        Me.chk_plotSweep.UseVisualStyleBackColor = True
        '
        'chk_plotEnvelope
        '
        Me.chk_plotEnvelope.AutoSize = True
        Me.chk_plotEnvelope.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Global.VehicleTurningSystem.My.MySettings.Default, "PlotEnvelope", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chk_plotEnvelope.Location = New System.Drawing.Point(140, 44)
        Me.chk_plotEnvelope.Name = "chk_plotEnvelope"
        Me.chk_plotEnvelope.TabIndex = 3
        Me.chk_plotEnvelope.Text = "Plot envelope"
        Me.chk_plotEnvelope.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Max vehicle plot spacing"
        '
        'txt_plotSpacing
        '
        Me.txt_plotSpacing.Location = New System.Drawing.Point(170, 72)
        Me.txt_plotSpacing.Name = "txt_plotSpacing"
        Me.txt_plotSpacing.Size = New System.Drawing.Size(60, 20)
        Me.txt_plotSpacing.TabIndex = 5
        Me.txt_plotSpacing.DataBindings.Add(New System.Windows.Forms.Binding("Text", Global.VehicleTurningSystem.My.MySettings.Default, "maxVehiclePlotSpacing", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        '
        'TextBox1
        '
        Me.TextBox1.Visible = False
        Me.TextBox1.Location = New System.Drawing.Point(6, 470)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(20, 20)
        Me.TextBox1.TabIndex = 8
        '
        'TextBox2
        '
        Me.TextBox2.Visible = False
        Me.TextBox2.Location = New System.Drawing.Point(30, 470)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(20, 20)
        Me.TextBox2.TabIndex = 9
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(772, 503)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Lock To Lock"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Chart_Speed_II)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox11.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(766, 497)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Speed"
        '
        'Chart_Speed_II
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart_Speed_II.ChartAreas.Add(ChartArea1)
        Me.Chart_Speed_II.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart_Speed_II.Location = New System.Drawing.Point(3, 16)
        Me.Chart_Speed_II.Name = "Chart_Speed_II"
        Me.Chart_Speed_II.Size = New System.Drawing.Size(760, 478)
        Me.Chart_Speed_II.TabIndex = 0
        Me.Chart_Speed_II.Text = "Chart1"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(772, 503)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Turning Chart"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Chart_Turn_II)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox12.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(766, 497)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Turning"
        '
        'Chart_Turn_II
        '
        ChartArea2.Name = "ChartArea1"
        Me.Chart_Turn_II.ChartAreas.Add(ChartArea2)
        Me.Chart_Turn_II.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.Chart_Turn_II.Legends.Add(Legend1)
        Me.Chart_Turn_II.Location = New System.Drawing.Point(3, 16)
        Me.Chart_Turn_II.Name = "Chart_Turn_II"
        Me.Chart_Turn_II.Size = New System.Drawing.Size(760, 478)
        Me.Chart_Turn_II.TabIndex = 0
        Me.Chart_Turn_II.Text = "Chart2"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnImage)
        Me.TabPage2.Controls.Add(Me.btnDelete)
        Me.TabPage2.Controls.Add(Me.pbUserImage)
        Me.TabPage2.Controls.Add(Me.RichTextBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(772, 503)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "User Image"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnImage
        '
        Me.btnImage.Location = New System.Drawing.Point(6, 6)
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(100, 23)
        Me.btnImage.TabIndex = 0
        Me.btnImage.Text = "Load Image..."
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(112, 6)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(100, 23)
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.Text = "Delete Image"
        '
        'pbUserImage
        '
        Me.pbUserImage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbUserImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbUserImage.Location = New System.Drawing.Point(6, 35)
        Me.pbUserImage.Name = "pbUserImage"
        Me.pbUserImage.Size = New System.Drawing.Size(760, 462)
        Me.pbUserImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbUserImage.TabIndex = 2
        Me.pbUserImage.TabStop = False
        '
        'RichTextBox1
        '
        ' Shown but behind pbUserImage: Mono binds only a control whose handle is created.
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 35)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(100, 23)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DtVehicleDataBindingSource, "UserImage", True))
        '
        'FrmVehicles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 600)
        Me.Controls.Add(Me.ButtonPath)
        Me.Controls.Add(Me.ButtonExecute)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.DtVehicleDataBindingNavigator)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmVehicles"
        Me.Text = "Vehicle Turning Simulation"
        CType(Me.DsXmlVehicle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtVehicleDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtVehicleDataBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Speed_II, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Turn_II, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbUserImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.DtVehicleDataBindingNavigator.ResumeLayout(False)
        Me.DtVehicleDataBindingNavigator.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
