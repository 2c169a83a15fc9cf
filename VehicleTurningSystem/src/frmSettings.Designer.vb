<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelColor = New System.Windows.Forms.Label()
        Me.LabelLevel = New System.Windows.Forms.Label()
        Me.LabelLineType = New System.Windows.Forms.Label()
        Me.LabelLineWeight = New System.Windows.Forms.Label()
        Me.LabelVehicleBodyOutline = New System.Windows.Forms.Label()
        Me.VehicleBodyOutlineColor = New DGNColorSelector.DGNColorControl()
        Me.VehicleBodyOutlineLevel = New System.Windows.Forms.TextBox()
        Me.VehicleBodyOutlineLineType = New System.Windows.Forms.ComboBox()
        Me.VehicleBodyOutlineLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelWheelOutline = New System.Windows.Forms.Label()
        Me.WheelOutlineColor = New DGNColorSelector.DGNColorControl()
        Me.WheelOutlineLevel = New System.Windows.Forms.TextBox()
        Me.WheelOutlineLineType = New System.Windows.Forms.ComboBox()
        Me.WheelOutlineLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelTyreTread = New System.Windows.Forms.Label()
        Me.TyreTreadColor = New DGNColorSelector.DGNColorControl()
        Me.TyreTreadLevel = New System.Windows.Forms.TextBox()
        Me.TyreTreadLineType = New System.Windows.Forms.ComboBox()
        Me.TyreTreadLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelVehicleSweepRightFront = New System.Windows.Forms.Label()
        Me.VehicleSweepRightFrontColor = New DGNColorSelector.DGNColorControl()
        Me.VehicleSweepRightFrontLevel = New System.Windows.Forms.TextBox()
        Me.VehicleSweepRightFrontLineType = New System.Windows.Forms.ComboBox()
        Me.VehicleSweepRightFrontLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelVehicleSweepLeftFront = New System.Windows.Forms.Label()
        Me.VehicleSweepLeftFrontColor = New DGNColorSelector.DGNColorControl()
        Me.VehicleSweepLeftFrontLevel = New System.Windows.Forms.TextBox()
        Me.VehicleSweepLeftFrontLineType = New System.Windows.Forms.ComboBox()
        Me.VehicleSweepLeftFrontLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelVehicleSweepRightBack = New System.Windows.Forms.Label()
        Me.VehicleSweepRightBackColor = New DGNColorSelector.DGNColorControl()
        Me.VehicleSweepRightBackLevel = New System.Windows.Forms.TextBox()
        Me.VehicleSweepRightBackLineType = New System.Windows.Forms.ComboBox()
        Me.VehicleSweepRightBackLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelVehicleSweepLeftBack = New System.Windows.Forms.Label()
        Me.VehicleSweepLeftBackColor = New DGNColorSelector.DGNColorControl()
        Me.VehicleSweepLeftBackLevel = New System.Windows.Forms.TextBox()
        Me.VehicleSweepLeftBackLineType = New System.Windows.Forms.ComboBox()
        Me.VehicleSweepLeftBackLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelWheelSweepRightFront = New System.Windows.Forms.Label()
        Me.WheelSweepRightFrontColor = New DGNColorSelector.DGNColorControl()
        Me.WheelSweepRightFrontLevel = New System.Windows.Forms.TextBox()
        Me.WheelSweepRightFrontLineType = New System.Windows.Forms.ComboBox()
        Me.WheelSweepRightFrontLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelWheelSweepLeftFront = New System.Windows.Forms.Label()
        Me.WheelSweepLeftFrontColor = New DGNColorSelector.DGNColorControl()
        Me.WheelSweepLeftFrontLevel = New System.Windows.Forms.TextBox()
        Me.WheelSweepLeftFrontLineType = New System.Windows.Forms.ComboBox()
        Me.WheelSweepLeftFrontLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelWheelSweepRightBack = New System.Windows.Forms.Label()
        Me.WheelSweepRightBackColor = New DGNColorSelector.DGNColorControl()
        Me.WheelSweepRightBackLevel = New System.Windows.Forms.TextBox()
        Me.WheelSweepRightBackLineType = New System.Windows.Forms.ComboBox()
        Me.WheelSweepRightBackLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelWheelSweepLeftBack = New System.Windows.Forms.Label()
        Me.WheelSweepLeftBackColor = New DGNColorSelector.DGNColorControl()
        Me.WheelSweepLeftBackLevel = New System.Windows.Forms.TextBox()
        Me.WheelSweepLeftBackLineType = New System.Windows.Forms.ComboBox()
        Me.WheelSweepLeftBackLineWeight = New System.Windows.Forms.ComboBox()
        Me.LabelEnvelope = New System.Windows.Forms.Label()
        Me.VehicleSweptEnvelopeColor = New DGNColorSelector.DGNColorControl()
        Me.EnvelopeLevel = New System.Windows.Forms.TextBox()
        Me.EnvelopeLineType = New System.Windows.Forms.ComboBox()
        Me.EnvelopeLineWeight = New System.Windows.Forms.ComboBox()
        Me.VehicleAsShape = New System.Windows.Forms.CheckBox()
        Me.LabelTransparencyVehicle = New System.Windows.Forms.Label()
        Me.TransparencyVehicle = New System.Windows.Forms.TextBox()
        Me.EnvelopeAsShape = New System.Windows.Forms.CheckBox()
        Me.LabelTransparencySweep = New System.Windows.Forms.Label()
        Me.TransparencySweep = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.Controls.Add(Me.LabelColor, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelLevel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelLineType, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelLineWeight, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelVehicleBodyOutline, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleBodyOutlineColor, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleBodyOutlineLevel, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleBodyOutlineLineType, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleBodyOutlineLineWeight, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelWheelOutline, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelOutlineColor, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelOutlineLevel, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelOutlineLineType, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelOutlineLineWeight, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTyreTread, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TyreTreadColor, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TyreTreadLevel, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TyreTreadLineType, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TyreTreadLineWeight, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelVehicleSweepRightFront, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepRightFrontColor, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepRightFrontLevel, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepRightFrontLineType, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepRightFrontLineWeight, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelVehicleSweepLeftFront, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepLeftFrontColor, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepLeftFrontLevel, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepLeftFrontLineType, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepLeftFrontLineWeight, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelVehicleSweepRightBack, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepRightBackColor, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepRightBackLevel, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepRightBackLineType, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepRightBackLineWeight, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelVehicleSweepLeftBack, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepLeftBackColor, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepLeftBackLevel, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepLeftBackLineType, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweepLeftBackLineWeight, 4, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelWheelSweepRightFront, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepRightFrontColor, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepRightFrontLevel, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepRightFrontLineType, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepRightFrontLineWeight, 4, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelWheelSweepLeftFront, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepLeftFrontColor, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepLeftFrontLevel, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepLeftFrontLineType, 3, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepLeftFrontLineWeight, 4, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelWheelSweepRightBack, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepRightBackColor, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepRightBackLevel, 2, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepRightBackLineType, 3, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepRightBackLineWeight, 4, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelWheelSweepLeftBack, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepLeftBackColor, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepLeftBackLevel, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepLeftBackLineType, 3, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.WheelSweepLeftBackLineWeight, 4, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEnvelope, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleSweptEnvelopeColor, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.EnvelopeLevel, 2, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.EnvelopeLineType, 3, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.EnvelopeLineWeight, 4, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.VehicleAsShape, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTransparencyVehicle, 2, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.TransparencyVehicle, 3, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.EnvelopeAsShape, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTransparencySweep, 2, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.TransparencySweep, 3, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonOK, 3, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCancel, 4, 15)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 16
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelColor
        '
        Me.LabelColor.Text = "Colour"
        Me.LabelColor.AutoSize = True
        Me.LabelColor.Name = "LabelColor"
        Me.LabelColor.TabIndex = 0
        '
        'LabelLevel
        '
        Me.LabelLevel.Text = "Level"
        Me.LabelLevel.AutoSize = True
        Me.LabelLevel.Name = "LabelLevel"
        Me.LabelLevel.TabIndex = 1
        '
        'LabelLineType
        '
        Me.LabelLineType.Text = "Line type"
        Me.LabelLineType.AutoSize = True
        Me.LabelLineType.Name = "LabelLineType"
        Me.LabelLineType.TabIndex = 2
        '
        'LabelLineWeight
        '
        Me.LabelLineWeight.Text = "Line weight"
        Me.LabelLineWeight.AutoSize = True
        Me.LabelLineWeight.Name = "LabelLineWeight"
        Me.LabelLineWeight.TabIndex = 3
        '
        'LabelVehicleBodyOutline
        '
        Me.LabelVehicleBodyOutline.Text = "Vehicle body outline"
        Me.LabelVehicleBodyOutline.AutoSize = True
        Me.LabelVehicleBodyOutline.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelVehicleBodyOutline.Name = "LabelVehicleBodyOutline"
        Me.LabelVehicleBodyOutline.TabIndex = 4
        '
        'VehicleBodyOutlineColor
        '
        Me.VehicleBodyOutlineColor.Size = New System.Drawing.Size(146, 22)
        Me.VehicleBodyOutlineColor.Name = "VehicleBodyOutlineColor"
        Me.VehicleBodyOutlineColor.TabIndex = 5
        '
        'VehicleBodyOutlineLevel
        '
        Me.VehicleBodyOutlineLevel.Size = New System.Drawing.Size(140, 20)
        Me.VehicleBodyOutlineLevel.Name = "VehicleBodyOutlineLevel"
        Me.VehicleBodyOutlineLevel.TabIndex = 6
        '
        'VehicleBodyOutlineLineType
        '
        Me.VehicleBodyOutlineLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleBodyOutlineLineType.Size = New System.Drawing.Size(110, 21)
        Me.VehicleBodyOutlineLineType.Name = "VehicleBodyOutlineLineType"
        Me.VehicleBodyOutlineLineType.TabIndex = 7
        '
        'VehicleBodyOutlineLineWeight
        '
        Me.VehicleBodyOutlineLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleBodyOutlineLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.VehicleBodyOutlineLineWeight.Name = "VehicleBodyOutlineLineWeight"
        Me.VehicleBodyOutlineLineWeight.TabIndex = 8
        '
        'LabelWheelOutline
        '
        Me.LabelWheelOutline.Text = "Wheel outline"
        Me.LabelWheelOutline.AutoSize = True
        Me.LabelWheelOutline.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelWheelOutline.Name = "LabelWheelOutline"
        Me.LabelWheelOutline.TabIndex = 9
        '
        'WheelOutlineColor
        '
        Me.WheelOutlineColor.Size = New System.Drawing.Size(146, 22)
        Me.WheelOutlineColor.Name = "WheelOutlineColor"
        Me.WheelOutlineColor.TabIndex = 10
        '
        'WheelOutlineLevel
        '
        Me.WheelOutlineLevel.Size = New System.Drawing.Size(140, 20)
        Me.WheelOutlineLevel.Name = "WheelOutlineLevel"
        Me.WheelOutlineLevel.TabIndex = 11
        '
        'WheelOutlineLineType
        '
        Me.WheelOutlineLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelOutlineLineType.Size = New System.Drawing.Size(110, 21)
        Me.WheelOutlineLineType.Name = "WheelOutlineLineType"
        Me.WheelOutlineLineType.TabIndex = 12
        '
        'WheelOutlineLineWeight
        '
        Me.WheelOutlineLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelOutlineLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.WheelOutlineLineWeight.Name = "WheelOutlineLineWeight"
        Me.WheelOutlineLineWeight.TabIndex = 13
        '
        'LabelTyreTread
        '
        Me.LabelTyreTread.Text = "Tyre tread"
        Me.LabelTyreTread.AutoSize = True
        Me.LabelTyreTread.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelTyreTread.Name = "LabelTyreTread"
        Me.LabelTyreTread.TabIndex = 14
        '
        'TyreTreadColor
        '
        Me.TyreTreadColor.Size = New System.Drawing.Size(146, 22)
        Me.TyreTreadColor.Name = "TyreTreadColor"
        Me.TyreTreadColor.TabIndex = 15
        '
        'TyreTreadLevel
        '
        Me.TyreTreadLevel.Size = New System.Drawing.Size(140, 20)
        Me.TyreTreadLevel.Name = "TyreTreadLevel"
        Me.TyreTreadLevel.TabIndex = 16
        '
        'TyreTreadLineType
        '
        Me.TyreTreadLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.TyreTreadLineType.Size = New System.Drawing.Size(110, 21)
        Me.TyreTreadLineType.Name = "TyreTreadLineType"
        Me.TyreTreadLineType.TabIndex = 17
        '
        'TyreTreadLineWeight
        '
        Me.TyreTreadLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.TyreTreadLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.TyreTreadLineWeight.Name = "TyreTreadLineWeight"
        Me.TyreTreadLineWeight.TabIndex = 18
        '
        'LabelVehicleSweepRightFront
        '
        Me.LabelVehicleSweepRightFront.Text = "Vehicle sweep right front"
        Me.LabelVehicleSweepRightFront.AutoSize = True
        Me.LabelVehicleSweepRightFront.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelVehicleSweepRightFront.Name = "LabelVehicleSweepRightFront"
        Me.LabelVehicleSweepRightFront.TabIndex = 19
        '
        'VehicleSweepRightFrontColor
        '
        Me.VehicleSweepRightFrontColor.Size = New System.Drawing.Size(146, 22)
        Me.VehicleSweepRightFrontColor.Name = "VehicleSweepRightFrontColor"
        Me.VehicleSweepRightFrontColor.TabIndex = 20
        '
        'VehicleSweepRightFrontLevel
        '
        Me.VehicleSweepRightFrontLevel.Size = New System.Drawing.Size(140, 20)
        Me.VehicleSweepRightFrontLevel.Name = "VehicleSweepRightFrontLevel"
        Me.VehicleSweepRightFrontLevel.TabIndex = 21
        '
        'VehicleSweepRightFrontLineType
        '
        Me.VehicleSweepRightFrontLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleSweepRightFrontLineType.Size = New System.Drawing.Size(110, 21)
        Me.VehicleSweepRightFrontLineType.Name = "VehicleSweepRightFrontLineType"
        Me.VehicleSweepRightFrontLineType.TabIndex = 22
        '
        'VehicleSweepRightFrontLineWeight
        '
        Me.VehicleSweepRightFrontLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleSweepRightFrontLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.VehicleSweepRightFrontLineWeight.Name = "VehicleSweepRightFrontLineWeight"
        Me.VehicleSweepRightFrontLineWeight.TabIndex = 23
        '
        'LabelVehicleSweepLeftFront
        '
        Me.LabelVehicleSweepLeftFront.Text = "Vehicle sweep left front"
        Me.LabelVehicleSweepLeftFront.AutoSize = True
        Me.LabelVehicleSweepLeftFront.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelVehicleSweepLeftFront.Name = "LabelVehicleSweepLeftFront"
        Me.LabelVehicleSweepLeftFront.TabIndex = 24
        '
        'VehicleSweepLeftFrontColor
        '
        Me.VehicleSweepLeftFrontColor.Size = New System.Drawing.Size(146, 22)
        Me.VehicleSweepLeftFrontColor.Name = "VehicleSweepLeftFrontColor"
        Me.VehicleSweepLeftFrontColor.TabIndex = 25
        '
        'VehicleSweepLeftFrontLevel
        '
        Me.VehicleSweepLeftFrontLevel.Size = New System.Drawing.Size(140, 20)
        Me.VehicleSweepLeftFrontLevel.Name = "VehicleSweepLeftFrontLevel"
        Me.VehicleSweepLeftFrontLevel.TabIndex = 26
        '
        'VehicleSweepLeftFrontLineType
        '
        Me.VehicleSweepLeftFrontLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleSweepLeftFrontLineType.Size = New System.Drawing.Size(110, 21)
        Me.VehicleSweepLeftFrontLineType.Name = "VehicleSweepLeftFrontLineType"
        Me.VehicleSweepLeftFrontLineType.TabIndex = 27
        '
        'VehicleSweepLeftFrontLineWeight
        '
        Me.VehicleSweepLeftFrontLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleSweepLeftFrontLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.VehicleSweepLeftFrontLineWeight.Name = "VehicleSweepLeftFrontLineWeight"
        Me.VehicleSweepLeftFrontLineWeight.TabIndex = 28
        '
        'LabelVehicleSweepRightBack
        '
        Me.LabelVehicleSweepRightBack.Text = "Vehicle sweep right back"
        Me.LabelVehicleSweepRightBack.AutoSize = True
        Me.LabelVehicleSweepRightBack.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelVehicleSweepRightBack.Name = "LabelVehicleSweepRightBack"
        Me.LabelVehicleSweepRightBack.TabIndex = 29
        '
        'VehicleSweepRightBackColor
        '
        Me.VehicleSweepRightBackColor.Size = New System.Drawing.Size(146, 22)
        Me.VehicleSweepRightBackColor.Name = "VehicleSweepRightBackColor"
        Me.VehicleSweepRightBackColor.TabIndex = 30
        '
        'VehicleSweepRightBackLevel
        '
        Me.VehicleSweepRightBackLevel.Size = New System.Drawing.Size(140, 20)
        Me.VehicleSweepRightBackLevel.Name = "VehicleSweepRightBackLevel"
        Me.VehicleSweepRightBackLevel.TabIndex = 31
        '
        'VehicleSweepRightBackLineType
        '
        Me.VehicleSweepRightBackLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleSweepRightBackLineType.Size = New System.Drawing.Size(110, 21)
        Me.VehicleSweepRightBackLineType.Name = "VehicleSweepRightBackLineType"
        Me.VehicleSweepRightBackLineType.TabIndex = 32
        '
        'VehicleSweepRightBackLineWeight
        '
        Me.VehicleSweepRightBackLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleSweepRightBackLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.VehicleSweepRightBackLineWeight.Name = "VehicleSweepRightBackLineWeight"
        Me.VehicleSweepRightBackLineWeight.TabIndex = 33
        '
        'LabelVehicleSweepLeftBack
        '
        Me.LabelVehicleSweepLeftBack.Text = "Vehicle sweep left back"
        Me.LabelVehicleSweepLeftBack.AutoSize = True
        Me.LabelVehicleSweepLeftBack.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelVehicleSweepLeftBack.Name = "LabelVehicleSweepLeftBack"
        Me.LabelVehicleSweepLeftBack.TabIndex = 34
        '
        'VehicleSweepLeftBackColor
        '
        Me.VehicleSweepLeftBackColor.Size = New System.Drawing.Size(146, 22)
        Me.VehicleSweepLeftBackColor.Name = "VehicleSweepLeftBackColor"
        Me.VehicleSweepLeftBackColor.TabIndex = 35
        '
        'VehicleSweepLeftBackLevel
        '
        Me.VehicleSweepLeftBackLevel.Size = New System.Drawing.Size(140, 20)
        Me.VehicleSweepLeftBackLevel.Name = "VehicleSweepLeftBackLevel"
        Me.VehicleSweepLeftBackLevel.TabIndex = 36
        '
        'VehicleSweepLeftBackLineType
        '
        Me.VehicleSweepLeftBackLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleSweepLeftBackLineType.Size = New System.Drawing.Size(110, 21)
        Me.VehicleSweepLeftBackLineType.Name = "VehicleSweepLeftBackLineType"
        Me.VehicleSweepLeftBackLineType.TabIndex = 37
        '
        'VehicleSweepLeftBackLineWeight
        '
        Me.VehicleSweepLeftBackLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.VehicleSweepLeftBackLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.VehicleSweepLeftBackLineWeight.Name = "VehicleSweepLeftBackLineWeight"
        Me.VehicleSweepLeftBackLineWeight.TabIndex = 38
        '
        'LabelWheelSweepRightFront
        '
        Me.LabelWheelSweepRightFront.Text = "Wheel sweep right front"
        Me.LabelWheelSweepRightFront.AutoSize = True
        Me.LabelWheelSweepRightFront.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelWheelSweepRightFront.Name = "LabelWheelSweepRightFront"
        Me.LabelWheelSweepRightFront.TabIndex = 39
        '
        'WheelSweepRightFrontColor
        '
        Me.WheelSweepRightFrontColor.Size = New System.Drawing.Size(146, 22)
        Me.WheelSweepRightFrontColor.Name = "WheelSweepRightFrontColor"
        Me.WheelSweepRightFrontColor.TabIndex = 40
        '
        'WheelSweepRightFrontLevel
        '
        Me.WheelSweepRightFrontLevel.Size = New System.Drawing.Size(140, 20)
        Me.WheelSweepRightFrontLevel.Name = "WheelSweepRightFrontLevel"
        Me.WheelSweepRightFrontLevel.TabIndex = 41
        '
        'WheelSweepRightFrontLineType
        '
        Me.WheelSweepRightFrontLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelSweepRightFrontLineType.Size = New System.Drawing.Size(110, 21)
        Me.WheelSweepRightFrontLineType.Name = "WheelSweepRightFrontLineType"
        Me.WheelSweepRightFrontLineType.TabIndex = 42
        '
        'WheelSweepRightFrontLineWeight
        '
        Me.WheelSweepRightFrontLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelSweepRightFrontLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.WheelSweepRightFrontLineWeight.Name = "WheelSweepRightFrontLineWeight"
        Me.WheelSweepRightFrontLineWeight.TabIndex = 43
        '
        'LabelWheelSweepLeftFront
        '
        Me.LabelWheelSweepLeftFront.Text = "Wheel sweep left front"
        Me.LabelWheelSweepLeftFront.AutoSize = True
        Me.LabelWheelSweepLeftFront.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelWheelSweepLeftFront.Name = "LabelWheelSweepLeftFront"
        Me.LabelWheelSweepLeftFront.TabIndex = 44
        '
        'WheelSweepLeftFrontColor
        '
        Me.WheelSweepLeftFrontColor.Size = New System.Drawing.Size(146, 22)
        Me.WheelSweepLeftFrontColor.Name = "WheelSweepLeftFrontColor"
        Me.WheelSweepLeftFrontColor.TabIndex = 45
        '
        'WheelSweepLeftFrontLevel
        '
        Me.WheelSweepLeftFrontLevel.Size = New System.Drawing.Size(140, 20)
        Me.WheelSweepLeftFrontLevel.Name = "WheelSweepLeftFrontLevel"
        Me.WheelSweepLeftFrontLevel.TabIndex = 46
        '
        'WheelSweepLeftFrontLineType
        '
        Me.WheelSweepLeftFrontLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelSweepLeftFrontLineType.Size = New System.Drawing.Size(110, 21)
        Me.WheelSweepLeftFrontLineType.Name = "WheelSweepLeftFrontLineType"
        Me.WheelSweepLeftFrontLineType.TabIndex = 47
        '
        'WheelSweepLeftFrontLineWeight
        '
        Me.WheelSweepLeftFrontLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelSweepLeftFrontLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.WheelSweepLeftFrontLineWeight.Name = "WheelSweepLeftFrontLineWeight"
        Me.WheelSweepLeftFrontLineWeight.TabIndex = 48
        '
        'LabelWheelSweepRightBack
        '
        Me.LabelWheelSweepRightBack.Text = "Wheel sweep right back"
        Me.LabelWheelSweepRightBack.AutoSize = True
        Me.LabelWheelSweepRightBack.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelWheelSweepRightBack.Name = "LabelWheelSweepRightBack"
        Me.LabelWheelSweepRightBack.TabIndex = 49
        '
        'WheelSweepRightBackColor
        '
        Me.WheelSweepRightBackColor.Size = New System.Drawing.Size(146, 22)
        Me.WheelSweepRightBackColor.Name = "WheelSweepRightBackColor"
        Me.WheelSweepRightBackColor.TabIndex = 50
        '
        'WheelSweepRightBackLevel
        '
        Me.WheelSweepRightBackLevel.Size = New System.Drawing.Size(140, 20)
        Me.WheelSweepRightBackLevel.Name = "WheelSweepRightBackLevel"
        Me.WheelSweepRightBackLevel.TabIndex = 51
        '
        'WheelSweepRightBackLineType
        '
        Me.WheelSweepRightBackLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelSweepRightBackLineType.Size = New System.Drawing.Size(110, 21)
        Me.WheelSweepRightBackLineType.Name = "WheelSweepRightBackLineType"
        Me.WheelSweepRightBackLineType.TabIndex = 52
        '
        'WheelSweepRightBackLineWeight
        '
        Me.WheelSweepRightBackLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelSweepRightBackLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.WheelSweepRightBackLineWeight.Name = "WheelSweepRightBackLineWeight"
        Me.WheelSweepRightBackLineWeight.TabIndex = 53
        '
        'LabelWheelSweepLeftBack
        '
        Me.LabelWheelSweepLeftBack.Text = "Wheel sweep left back"
        Me.LabelWheelSweepLeftBack.AutoSize = True
        Me.LabelWheelSweepLeftBack.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelWheelSweepLeftBack.Name = "LabelWheelSweepLeftBack"
        Me.LabelWheelSweepLeftBack.TabIndex = 54
        '
        'WheelSweepLeftBackColor
        '
        Me.WheelSweepLeftBackColor.Size = New System.Drawing.Size(146, 22)
        Me.WheelSweepLeftBackColor.Name = "WheelSweepLeftBackColor"
        Me.WheelSweepLeftBackColor.TabIndex = 55
        '
        'WheelSweepLeftBackLevel
        '
        Me.WheelSweepLeftBackLevel.Size = New System.Drawing.Size(140, 20)
        Me.WheelSweepLeftBackLevel.Name = "WheelSweepLeftBackLevel"
        Me.WheelSweepLeftBackLevel.TabIndex = 56
        '
        'WheelSweepLeftBackLineType
        '
        Me.WheelSweepLeftBackLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelSweepLeftBackLineType.Size = New System.Drawing.Size(110, 21)
        Me.WheelSweepLeftBackLineType.Name = "WheelSweepLeftBackLineType"
        Me.WheelSweepLeftBackLineType.TabIndex = 57
        '
        'WheelSweepLeftBackLineWeight
        '
        Me.WheelSweepLeftBackLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.WheelSweepLeftBackLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.WheelSweepLeftBackLineWeight.Name = "WheelSweepLeftBackLineWeight"
        Me.WheelSweepLeftBackLineWeight.TabIndex = 58
        '
        'LabelEnvelope
        '
        Me.LabelEnvelope.Text = "Envelope"
        Me.LabelEnvelope.AutoSize = True
        Me.LabelEnvelope.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelEnvelope.Name = "LabelEnvelope"
        Me.LabelEnvelope.TabIndex = 59
        '
        'VehicleSweptEnvelopeColor
        '
        Me.VehicleSweptEnvelopeColor.Size = New System.Drawing.Size(146, 22)
        Me.VehicleSweptEnvelopeColor.Name = "VehicleSweptEnvelopeColor"
        Me.VehicleSweptEnvelopeColor.TabIndex = 60
        '
        'EnvelopeLevel
        '
        Me.EnvelopeLevel.Size = New System.Drawing.Size(140, 20)
        Me.EnvelopeLevel.Name = "EnvelopeLevel"
        Me.EnvelopeLevel.TabIndex = 61
        '
        'EnvelopeLineType
        '
        Me.EnvelopeLineType.Items.AddRange(New Object() {"ByLevel"})
        Me.EnvelopeLineType.Size = New System.Drawing.Size(110, 21)
        Me.EnvelopeLineType.Name = "EnvelopeLineType"
        Me.EnvelopeLineType.TabIndex = 62
        '
        'EnvelopeLineWeight
        '
        Me.EnvelopeLineWeight.Items.AddRange(New Object() {"ByLevel"})
        Me.EnvelopeLineWeight.Size = New System.Drawing.Size(110, 21)
        Me.EnvelopeLineWeight.Name = "EnvelopeLineWeight"
        Me.EnvelopeLineWeight.TabIndex = 63
        '
        'VehicleAsShape
        '
        Me.VehicleAsShape.Text = "Vehicle as shape"
        Me.VehicleAsShape.AutoSize = True
        Me.VehicleAsShape.Name = "VehicleAsShape"
        Me.VehicleAsShape.TabIndex = 64
        '
        'LabelTransparencyVehicle
        '
        Me.LabelTransparencyVehicle.Text = "Transparency vehicle"
        Me.LabelTransparencyVehicle.AutoSize = True
        Me.LabelTransparencyVehicle.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelTransparencyVehicle.Name = "LabelTransparencyVehicle"
        Me.LabelTransparencyVehicle.TabIndex = 65
        '
        'TransparencyVehicle
        '
        Me.TransparencyVehicle.Size = New System.Drawing.Size(50, 20)
        Me.TransparencyVehicle.Name = "TransparencyVehicle"
        Me.TransparencyVehicle.TabIndex = 66
        '
        'EnvelopeAsShape
        '
        Me.EnvelopeAsShape.Text = "Envelope as shape"
        Me.EnvelopeAsShape.AutoSize = True
        Me.EnvelopeAsShape.Name = "EnvelopeAsShape"
        Me.EnvelopeAsShape.TabIndex = 67
        '
        'LabelTransparencySweep
        '
        Me.LabelTransparencySweep.Text = "Transparency sweep"
        Me.LabelTransparencySweep.AutoSize = True
        Me.LabelTransparencySweep.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.LabelTransparencySweep.Name = "LabelTransparencySweep"
        Me.LabelTransparencySweep.TabIndex = 68
        '
        'TransparencySweep
        '
        Me.TransparencySweep.Size = New System.Drawing.Size(50, 20)
        Me.TransparencySweep.Name = "TransparencySweep"
        Me.TransparencySweep.TabIndex = 69
        '
        'ButtonOK
        '
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.TabIndex = 70
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.TabIndex = 71
        '
        'frmSettings
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.ButtonCancel
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.Padding = New System.Windows.Forms.Padding(12)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelColor As System.Windows.Forms.Label
    Friend WithEvents LabelLevel As System.Windows.Forms.Label
    Friend WithEvents LabelLineType As System.Windows.Forms.Label
    Friend WithEvents LabelLineWeight As System.Windows.Forms.Label
    Friend WithEvents LabelVehicleBodyOutline As System.Windows.Forms.Label
    Friend WithEvents VehicleBodyOutlineColor As DGNColorSelector.DGNColorControl
    Friend WithEvents VehicleBodyOutlineLevel As System.Windows.Forms.TextBox
    Friend WithEvents VehicleBodyOutlineLineType As System.Windows.Forms.ComboBox
    Friend WithEvents VehicleBodyOutlineLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelWheelOutline As System.Windows.Forms.Label
    Friend WithEvents WheelOutlineColor As DGNColorSelector.DGNColorControl
    Friend WithEvents WheelOutlineLevel As System.Windows.Forms.TextBox
    Friend WithEvents WheelOutlineLineType As System.Windows.Forms.ComboBox
    Friend WithEvents WheelOutlineLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTyreTread As System.Windows.Forms.Label
    Friend WithEvents TyreTreadColor As DGNColorSelector.DGNColorControl
    Friend WithEvents TyreTreadLevel As System.Windows.Forms.TextBox
    Friend WithEvents TyreTreadLineType As System.Windows.Forms.ComboBox
    Friend WithEvents TyreTreadLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelVehicleSweepRightFront As System.Windows.Forms.Label
    Friend WithEvents VehicleSweepRightFrontColor As DGNColorSelector.DGNColorControl
    Friend WithEvents VehicleSweepRightFrontLevel As System.Windows.Forms.TextBox
    Friend WithEvents VehicleSweepRightFrontLineType As System.Windows.Forms.ComboBox
    Friend WithEvents VehicleSweepRightFrontLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelVehicleSweepLeftFront As System.Windows.Forms.Label
    Friend WithEvents VehicleSweepLeftFrontColor As DGNColorSelector.DGNColorControl
    Friend WithEvents VehicleSweepLeftFrontLevel As System.Windows.Forms.TextBox
    Friend WithEvents VehicleSweepLeftFrontLineType As System.Windows.Forms.ComboBox
    Friend WithEvents VehicleSweepLeftFrontLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelVehicleSweepRightBack As System.Windows.Forms.Label
    Friend WithEvents VehicleSweepRightBackColor As DGNColorSelector.DGNColorControl
    Friend WithEvents VehicleSweepRightBackLevel As System.Windows.Forms.TextBox
    Friend WithEvents VehicleSweepRightBackLineType As System.Windows.Forms.ComboBox
    Friend WithEvents VehicleSweepRightBackLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelVehicleSweepLeftBack As System.Windows.Forms.Label
    Friend WithEvents VehicleSweepLeftBackColor As DGNColorSelector.DGNColorControl
    Friend WithEvents VehicleSweepLeftBackLevel As System.Windows.Forms.TextBox
    Friend WithEvents VehicleSweepLeftBackLineType As System.Windows.Forms.ComboBox
    Friend WithEvents VehicleSweepLeftBackLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelWheelSweepRightFront As System.Windows.Forms.Label
    Friend WithEvents WheelSweepRightFrontColor As DGNColorSelector.DGNColorControl
    Friend WithEvents WheelSweepRightFrontLevel As System.Windows.Forms.TextBox
    Friend WithEvents WheelSweepRightFrontLineType As System.Windows.Forms.ComboBox
    Friend WithEvents WheelSweepRightFrontLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelWheelSweepLeftFront As System.Windows.Forms.Label
    Friend WithEvents WheelSweepLeftFrontColor As DGNColorSelector.DGNColorControl
    Friend WithEvents WheelSweepLeftFrontLevel As System.Windows.Forms.TextBox
    Friend WithEvents WheelSweepLeftFrontLineType As System.Windows.Forms.ComboBox
    Friend WithEvents WheelSweepLeftFrontLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelWheelSweepRightBack As System.Windows.Forms.Label
    Friend WithEvents WheelSweepRightBackColor As DGNColorSelector.DGNColorControl
    Friend WithEvents WheelSweepRightBackLevel As System.Windows.Forms.TextBox
    Friend WithEvents WheelSweepRightBackLineType As System.Windows.Forms.ComboBox
    Friend WithEvents WheelSweepRightBackLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelWheelSweepLeftBack As System.Windows.Forms.Label
    Friend WithEvents WheelSweepLeftBackColor As DGNColorSelector.DGNColorControl
    Friend WithEvents WheelSweepLeftBackLevel As System.Windows.Forms.TextBox
    Friend WithEvents WheelSweepLeftBackLineType As System.Windows.Forms.ComboBox
    Friend WithEvents WheelSweepLeftBackLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents LabelEnvelope As System.Windows.Forms.Label
    Friend WithEvents VehicleSweptEnvelopeColor As DGNColorSelector.DGNColorControl
    Friend WithEvents EnvelopeLevel As System.Windows.Forms.TextBox
    Friend WithEvents EnvelopeLineType As System.Windows.Forms.ComboBox
    Friend WithEvents EnvelopeLineWeight As System.Windows.Forms.ComboBox
    Friend WithEvents VehicleAsShape As System.Windows.Forms.CheckBox
    Friend WithEvents LabelTransparencyVehicle As System.Windows.Forms.Label
    Friend WithEvents TransparencyVehicle As System.Windows.Forms.TextBox
    Friend WithEvents EnvelopeAsShape As System.Windows.Forms.CheckBox
    Friend WithEvents LabelTransparencySweep As System.Windows.Forms.Label
    Friend WithEvents TransparencySweep As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
