Partial Class Form2
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form2))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1.Active = True
        Me.Command1 = New System.Windows.Forms.Button
        Me.UpDown4 = New System.Windows.Forms.Label
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.UpDown3 = New System.Windows.Forms.Label
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.UpDown2 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkLift = New System.Windows.Forms.CheckBox
        Me.chkInv = New System.Windows.Forms.CheckBox
        Me.chkcolor1 = New System.Windows.Forms.CheckBox
        Me.chkcol2 = New System.Windows.Forms.CheckBox
        Me.txtboost = New System.Windows.Forms.TextBox
        Me.UpDown1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblind = New System.Windows.Forms.Label
        Me.List2 = New System.Windows.Forms.ListBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Text = "Form2"
        Me.ClientSize = New System.Drawing.Size(548, 342)
        Me.Location = New System.Drawing.Point(3, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "Form2"
        Me.Command1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Command1.Text = "Save"
        Me.Command1.Size = New System.Drawing.Size(73, 33)
        Me.Command1.Location = New System.Drawing.Point(464, 256)
        Me.Command1.TabIndex = 29
        Me.Command1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.CausesValidation = True
        Me.Command1.Enabled = True
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.TabStop = True
        Me.Command1.Name = "Command1"
        Me.UpDown4.Size = New System.Drawing.Size(16, 19)
        Me.UpDown4.Location = New System.Drawing.Point(522, 104)
        Me.UpDown4.TabIndex = 27
        Me.UpDown4.Text = "UpDown4"
        Me.UpDown4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UpDown4.BackColor = System.Drawing.Color.Red
        Me.UpDown4.Name = "UpDown4"
        Me.Text3.AutoSize = False
        Me.Text3.Size = New System.Drawing.Size(57, 19)
        Me.Text3.Location = New System.Drawing.Point(464, 104)
        Me.Text3.TabIndex = 26
        Me.Text3.Text = "0"
        Me.Text3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.AcceptsReturn = True
        Me.Text3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.CausesValidation = True
        Me.Text3.Enabled = True
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.HideSelection = True
        Me.Text3.ReadOnly = False
        Me.Text3.MaxLength = 0
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.MultiLine = False
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text3.TabStop = True
        Me.Text3.Visible = True
        Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text3.Name = "Text3"
        Me.Combo3.Size = New System.Drawing.Size(121, 21)
        Me.Combo3.Location = New System.Drawing.Point(416, 80)
        Me.Combo3.Items.AddRange(New Object(){"00 Normal Mode ", "01 Continuous Circuit Mode ", "02 Reverse-Incline Launched Shuttle Mode ", "03 Powered Launch Mode ", "04 Shuttle Mode ", "05 Boat Hire Mode ", "06 Upward Launch Mode ", "07 Rotating Lift Mode ", "08 Station to Station Mode ", "09 Single ride per admission ", "0A Unlimited rides per admission ", "0B Maze Mode ", "0C Race Mode ", "0D Bumper-Car Mode ", "0E Swing Mode ", "0F Shop Stall Mode ", "10 Rotation Mode ", "11 Forward Rotation ", "12 Backward Rotation ", "13 Film: ""Avenging Aviators"" ", "14 3D Film: ""Mouse Tails"" ", "15 Space Rings Mode ", "16 Beginners Mode ", "17 LIM-Powered Launch Mode ", "18 Film: ""Thrill Riders"" ", "19 3D Film: ""Storm Chasers"" ", "1A 3D Film: ""Space Raiders"" ", "1B Intense Mode ", "1C Berserk Mode ", "1D Haunted House Mode ", "1E Circus Show Mode ", "1F Downward Launch Mode ", "20 Crooked House Mode ", "21 Freefall Drop Mode"})
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.TabIndex = 24
        Me.Combo3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo3.BackColor = System.Drawing.SystemColors.Window
        Me.Combo3.CausesValidation = True
        Me.Combo3.Enabled = True
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.IntegralHeight = True
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo3.Sorted = False
        Me.Combo3.TabStop = True
        Me.Combo3.Visible = True
        Me.Combo3.Name = "Combo3"
        Me.UpDown3.Size = New System.Drawing.Size(16, 19)
        Me.UpDown3.Location = New System.Drawing.Point(522, 56)
        Me.UpDown3.TabIndex = 22
        Me.UpDown3.Text = "UpDown3"
        Me.UpDown3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UpDown3.BackColor = System.Drawing.Color.Red
        Me.UpDown3.Name = "UpDown3"
        Me.Text2.AutoSize = False
        Me.Text2.Size = New System.Drawing.Size(41, 19)
        Me.Text2.Location = New System.Drawing.Point(480, 56)
        Me.Text2.TabIndex = 21
        Me.Text2.Text = "0"
        Me.Text2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.AcceptsReturn = True
        Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.CausesValidation = True
        Me.Text2.Enabled = True
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.HideSelection = True
        Me.Text2.ReadOnly = False
        Me.Text2.MaxLength = 0
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.MultiLine = False
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text2.TabStop = True
        Me.Text2.Visible = True
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text2.Name = "Text2"
        Me.UpDown2.Size = New System.Drawing.Size(16, 19)
        Me.UpDown2.Location = New System.Drawing.Point(410, 56)
        Me.UpDown2.TabIndex = 20
        Me.UpDown2.Text = "UpDown2"
        Me.UpDown2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UpDown2.BackColor = System.Drawing.Color.Red
        Me.UpDown2.Name = "UpDown2"
        Me.Text1.AutoSize = False
        Me.Text1.Size = New System.Drawing.Size(41, 19)
        Me.Text1.Location = New System.Drawing.Point(368, 56)
        Me.Text1.TabIndex = 19
        Me.Text1.Text = "0"
        Me.Text1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.AcceptsReturn = True
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.CausesValidation = True
        Me.Text1.Enabled = True
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.HideSelection = True
        Me.Text1.ReadOnly = False
        Me.Text1.MaxLength = 0
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.MultiLine = False
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Text1.TabStop = True
        Me.Text1.Visible = True
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Text1.Name = "Text1"
        Me.Combo2.Size = New System.Drawing.Size(145, 21)
        Me.Combo2.Location = New System.Drawing.Point(392, 32)
        Me.Combo2.Items.AddRange(New Object(){"00 Steel Roller Coaster Train ", "01 Steel Roller Coaster Train (facing backwards) ", "02 Wooden Roller Coaster Train ", "03 Inverted Coaster Train ", "04 Suspended Swinging Cars ", "05 'Ladybird' Cars ", "06 Stand-Up Roller Coaster Cars ", "07 Spinning Cars ", "08 Single-Person Swinging Chairs ", "09 Swan Pedal-Boats *", "0A Large Monorail Train *", "0B Canoes *", "0C Rowing Boats *", "0D Steam Train *", "0E Mouse Cars ", "0F Bumper Boats * ", "10 Wooden Roller Coaster Train (backwards) ", "11 'Rocket' Cars ", "12 Horses ", "13 Sportscars *", "14 Lying-Down Swinging Cars ", "15 Mine Cars ", "16 Suspended Swinging Airplane Cars ", "17 Small Monorail Cars *", "18 Water Tricycles *", "19 Whoa Belly Car *", "1A Bobsleigh Cars ", "1B Dinghies ", "1C Rotating Cabin *", "1D Mine Train ", "1E Chairlift Cars ", "1F Corkscrew Roller Coaster Train ", "20 Motorbikes ", "21 Racing Cars *", "22 Trucks *", "23 Go Karts *", "24 Rapids Boats *", "25 Log Flume Boats *", "26 Bumper Cars ", "27 Swinging Ship ", "28 Swinging Inverter Ship ", "29 Carousel ", "2A Ferris Wheel ", "2B Simulator Pod ", "2C Cinema Building ", "2D Gravitron Car ", "2E Space Rings ", "2F Reverse Whoa Belly Car ", "30 Vertical Roller Coaster Cars ", "31 'Cat' Cars *", "32 Scrambled Eggs Arms and Cars ", "33 Haunted House Building ", "34 'Log' Cars ", "35 Circus Tent ", "36 Ghost Train Cars *", "37 Steel Twister Roller Coaster Train ", "38 Wood Twister Roller Coaster Train ", "39 Wooden Side-Friction Cars ", "3A Vintage Cars *", "3B Steam Train (Covered Cars) *", "3C Steel Twister Roller Coaster Train (Stand-up)", "3D Floorless Steel Twister Roller Coaster Train ", "3E Steel Mouse Cars ", "3F Chairlift Cars (Alternative) ", "40 Suspended Monorail Train *", "41 Helicopter Cars *", "42 Virginia Reel Tubs ", "43 Reverser Cars ", "44 Golfers *", "45 River Ride Boats", "46 Flying Roller Coaster Train ", "47 Steel Twister Roller Coaster Train (Non-Looping) ", "48 Heartline Twister Cars ", "49 Heartline Twister Cars (Reversed) ", "4A (reserved) ", "4B Rotodrop/Freefall Car *", "4C Flying Saucers ", "4D Crooked House Building ", "4E Bicycles * ", "", "the following are in the Loopy Landscapes expansion ", "", "4F Hypercoaster train", "50 4-across inverted coaster train", "51 Water coaster boats", "52 Face-off cars", "53 Jet Skis *", "54 Raft boats *", "55 American style steam train *", "56 Air powered coaster train ", "57 Suspended Wild Mouse Cars", "58 Enterprise Wheel"})
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.TabIndex = 18
        Me.Combo2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.BackColor = System.Drawing.SystemColors.Window
        Me.Combo2.CausesValidation = True
        Me.Combo2.Enabled = True
        Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo2.IntegralHeight = True
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo2.Sorted = False
        Me.Combo2.TabStop = True
        Me.Combo2.Visible = True
        Me.Combo2.Name = "Combo2"
        Me.Combo1.Size = New System.Drawing.Size(145, 21)
        Me.Combo1.Location = New System.Drawing.Point(392, 8)
        Me.Combo1.Items.AddRange(New Object(){"00 Wooden Roller Coaster ", "01 Stand-Up Steel Roller Coaster ", "02 Suspended Roller Coaster ", "03 Inverted Roller Coaster ", "04 Steel Mini Roller Coaster ", "05 Miniature Railroad ", "06 Monorail ", "07 Suspended Single-Rail Roller Coaster ", "08 Boat Hire ", "09 Wooden Crazy Rodent Roller Coaster ", "0A Single-Rail Roller Coaster ", "0B Car Ride ", "0C Whoa Belly ", "0D Bobsled Roller Coaster ", "0E Observation Tower ", "0F Steel Roller Coaster ", "10 Water Slide ", "11 Mine Train Roller Coaster ", "12 Chairlift ", "13 Steel Corkscrew Roller Coaster ", "14 Hedge Maze ", "15 Spiral Slide ", "16 Go Karts ", "17 Log Flume ", "18 River Rapids ", "19 Bumper Cars ", "1A Swinging Ship ", "1B Swinging Inverter Ship ", "1C Ice Cream Stall ", "1D Fries Stall ", "1E Drink Stall ", "1F Cotton Candy Stall ", "20 Burger Bar ", "21 Merry-Go-Round ", "22 Balloon Stall ", "23 Information Kiosk ", "24 Bathroom ", "25 Ferris Wheel ", "26 Motion Simulator ", "27 3D Cinema ", "28 Gravitron ", "29 Space Rings ", "2A Reverse Whoa Belly Roller Coaster ", "2B Souvenir Stall ", "2C Vertical Roller Coaster ", "2D Pizza Stall ", "2E Scrambled Eggs ", "2F Haunted House ", "30 Popcorn Stall ", "31 Circus Show ", "32 Ghost Train ", "33 Steel Twister Roller Coaster ", "34 Wooden Twister Roller Coaster ", "35 Wooden Side-Friction Roller Coaster ", "36 Steel Wild Mouse Roller Coaster ", "37 Hot Dog Stall ", "38 Exotic Sea-Food Stall ", "39 Hat Stall ", "3A Candy Apple Stand ", "3B Virginia Reel ", "3C River Ride ", "3D Cycle Monorail ", "3E Flying Roller Coaster ", "3F Suspended Monorail ", "40 (reserved) ", "41 Wooden Reverser Roller Coaster ", "42 Heartline Twister Roller Coaster ", "43 Miniature Golf ", "44 (reserved) ", "45 Roto-Drop ", "46 Flying Saucers ", "47 Crooked House ", "48 Cycle Railway ", "49 Suspended Looping Roller Coaster ", "4A Water Coaster ", "4B Air Powered Vertical Coaster ", "4C Inverted Wild Mouse Coaster ", "4D Jet Skis ", "4E T-shirt Stall ", "4F Raft Ride ", "50 Doughnut Shop ", "51 Enterprise ", "52 Coffee Shop ", "53 Fried Chicken Stall ", "54 Lemonade Stall "})
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.TabIndex = 17
        Me.Combo1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.CausesValidation = True
        Me.Combo1.Enabled = True
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.IntegralHeight = True
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Sorted = False
        Me.Combo1.TabStop = True
        Me.Combo1.Visible = True
        Me.Combo1.Name = "Combo1"
        Me.Frame1.Text = "Track Piece Details"
        Me.Frame1.Size = New System.Drawing.Size(201, 121)
        Me.Frame1.Location = New System.Drawing.Point(336, 128)
        Me.Frame1.TabIndex = 4
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Enabled = True
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Visible = True
        Me.Frame1.Name = "Frame1"
        Me.chkLift.Text = "Lift"
        Me.chkLift.Size = New System.Drawing.Size(65, 17)
        Me.chkLift.Location = New System.Drawing.Point(8, 16)
        Me.chkLift.TabIndex = 10
        Me.chkLift.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLift.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkLift.BackColor = System.Drawing.SystemColors.Control
        Me.chkLift.CausesValidation = True
        Me.chkLift.Enabled = True
        Me.chkLift.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLift.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLift.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLift.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkLift.TabStop = True
        Me.chkLift.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkLift.Visible = True
        Me.chkLift.Name = "chkLift"
        Me.chkInv.Text = "Inverted"
        Me.chkInv.Size = New System.Drawing.Size(65, 17)
        Me.chkInv.Location = New System.Drawing.Point(8, 32)
        Me.chkInv.TabIndex = 9
        Me.chkInv.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInv.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkInv.BackColor = System.Drawing.SystemColors.Control
        Me.chkInv.CausesValidation = True
        Me.chkInv.Enabled = True
        Me.chkInv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInv.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkInv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkInv.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkInv.TabStop = True
        Me.chkInv.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkInv.Visible = True
        Me.chkInv.Name = "chkInv"
        Me.chkcolor1.Text = "Color 1-3"
        Me.chkcolor1.Size = New System.Drawing.Size(65, 17)
        Me.chkcolor1.Location = New System.Drawing.Point(8, 48)
        Me.chkcolor1.TabIndex = 8
        Me.chkcolor1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcolor1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkcolor1.BackColor = System.Drawing.SystemColors.Control
        Me.chkcolor1.CausesValidation = True
        Me.chkcolor1.Enabled = True
        Me.chkcolor1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcolor1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcolor1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcolor1.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkcolor1.TabStop = True
        Me.chkcolor1.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkcolor1.Visible = True
        Me.chkcolor1.Name = "chkcolor1"
        Me.chkcol2.Text = "Color 2-3"
        Me.chkcol2.Size = New System.Drawing.Size(65, 17)
        Me.chkcol2.Location = New System.Drawing.Point(8, 64)
        Me.chkcol2.TabIndex = 7
        Me.chkcol2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcol2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkcol2.BackColor = System.Drawing.SystemColors.Control
        Me.chkcol2.CausesValidation = True
        Me.chkcol2.Enabled = True
        Me.chkcol2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcol2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcol2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcol2.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkcol2.TabStop = True
        Me.chkcol2.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkcol2.Visible = True
        Me.chkcol2.Name = "chkcol2"
        Me.txtboost.AutoSize = False
        Me.txtboost.Size = New System.Drawing.Size(41, 19)
        Me.txtboost.Location = New System.Drawing.Point(88, 88)
        Me.txtboost.ReadOnly = True
        Me.txtboost.TabIndex = 6
        Me.txtboost.Text = "0"
        Me.txtboost.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtboost.AcceptsReturn = True
        Me.txtboost.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtboost.BackColor = System.Drawing.SystemColors.Window
        Me.txtboost.CausesValidation = True
        Me.txtboost.Enabled = True
        Me.txtboost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtboost.HideSelection = True
        Me.txtboost.MaxLength = 0
        Me.txtboost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtboost.MultiLine = False
        Me.txtboost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtboost.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtboost.TabStop = True
        Me.txtboost.Visible = True
        Me.txtboost.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtboost.Name = "txtboost"
        Me.UpDown1.Size = New System.Drawing.Size(16, 19)
        Me.UpDown1.Location = New System.Drawing.Point(128, 88)
        Me.UpDown1.TabIndex = 5
        Me.UpDown1.Visible = False
        Me.UpDown1.Text = "UpDown1"
        Me.UpDown1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UpDown1.BackColor = System.Drawing.Color.Red
        Me.UpDown1.Name = "UpDown1"
        Me.Label5.Text = "Brake/Boosters"
        Me.Label5.Size = New System.Drawing.Size(81, 17)
        Me.Label5.Location = New System.Drawing.Point(8, 88)
        Me.Label5.TabIndex = 12
        Me.Label5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Enabled = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.UseMnemonic = True
        Me.Label5.Visible = True
        Me.Label5.AutoSize = False
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label5.Name = "Label5"
        Me.lblind.Size = New System.Drawing.Size(25, 17)
        Me.lblind.Location = New System.Drawing.Point(152, 32)
        Me.lblind.TabIndex = 11
        Me.lblind.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblind.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblind.BackColor = System.Drawing.SystemColors.Control
        Me.lblind.Enabled = True
        Me.lblind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblind.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblind.UseMnemonic = True
        Me.lblind.Visible = True
        Me.lblind.AutoSize = False
        Me.lblind.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblind.Name = "lblind"
        Me.List2.Size = New System.Drawing.Size(161, 293)
        Me.List2.Location = New System.Drawing.Point(168, 40)
        Me.List2.TabIndex = 2
        Me.List2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.List2.BackColor = System.Drawing.SystemColors.Window
        Me.List2.CausesValidation = True
        Me.List2.Enabled = True
        Me.List2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List2.IntegralHeight = True
        Me.List2.Cursor = System.Windows.Forms.Cursors.Default
        Me.List2.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List2.Sorted = False
        Me.List2.TabStop = True
        Me.List2.Visible = True
        Me.List2.MultiColumn = False
        Me.List2.Name = "List2"
        Me.List1.Size = New System.Drawing.Size(153, 293)
        Me.List1.Location = New System.Drawing.Point(8, 40)
        Me.List1.Items.AddRange(PieceNames)
        Me.List1.TabIndex = 0
        Me.List1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.CausesValidation = True
        Me.List1.Enabled = True
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.IntegralHeight = True
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Sorted = False
        Me.List1.TabStop = True
        Me.List1.Visible = True
        Me.List1.MultiColumn = False
        Me.List1.Name = "List1"
        Me.Label10.Text = "Some modifications can cause rides or RCT to crash."
        Me.Label10.Size = New System.Drawing.Size(209, 33)
        Me.Label10.Location = New System.Drawing.Point(336, 304)
        Me.Label10.TabIndex = 28
        Me.Label10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Enabled = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.UseMnemonic = True
        Me.Label10.Visible = True
        Me.Label10.AutoSize = False
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label10.Name = "Label10"
        Me.Label9.Text = "Launch/Laps/Max Peeps"
        Me.Label9.Size = New System.Drawing.Size(177, 17)
        Me.Label9.Location = New System.Drawing.Point(336, 104)
        Me.Label9.TabIndex = 25
        Me.Label9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Enabled = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.UseMnemonic = True
        Me.Label9.Visible = True
        Me.Label9.AutoSize = False
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label9.Name = "Label9"
        Me.Label8.Text = "Operating Mode"
        Me.Label8.Size = New System.Drawing.Size(121, 17)
        Me.Label8.Location = New System.Drawing.Point(336, 80)
        Me.Label8.TabIndex = 23
        Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Enabled = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.UseMnemonic = True
        Me.Label8.Visible = True
        Me.Label8.AutoSize = False
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label8.Name = "Label8"
        Me.Label7.Text = "Trains"
        Me.Label7.Size = New System.Drawing.Size(49, 17)
        Me.Label7.Location = New System.Drawing.Point(440, 56)
        Me.Label7.TabIndex = 16
        Me.Label7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Enabled = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.UseMnemonic = True
        Me.Label7.Visible = True
        Me.Label7.AutoSize = False
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label7.Name = "Label7"
        Me.Label6.Text = "Cars"
        Me.Label6.Size = New System.Drawing.Size(57, 17)
        Me.Label6.Location = New System.Drawing.Point(336, 56)
        Me.Label6.TabIndex = 15
        Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Enabled = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.UseMnemonic = True
        Me.Label6.Visible = True
        Me.Label6.AutoSize = False
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label6.Name = "Label6"
        Me.Label4.Text = "Vehicles"
        Me.Label4.Size = New System.Drawing.Size(129, 17)
        Me.Label4.Location = New System.Drawing.Point(336, 32)
        Me.Label4.TabIndex = 14
        Me.Label4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Enabled = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.UseMnemonic = True
        Me.Label4.Visible = True
        Me.Label4.AutoSize = False
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label4.Name = "Label4"
        Me.Label3.Text = "Ride Type"
        Me.Label3.Size = New System.Drawing.Size(153, 17)
        Me.Label3.Location = New System.Drawing.Point(336, 8)
        Me.Label3.TabIndex = 13
        Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Enabled = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.UseMnemonic = True
        Me.Label3.Visible = True
        Me.Label3.AutoSize = False
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label3.Name = "Label3"
        Me.Label2.Text = "Pieces Used (double click to remove)"
        Me.Label2.Size = New System.Drawing.Size(161, 25)
        Me.Label2.Location = New System.Drawing.Point(168, 8)
        Me.Label2.TabIndex = 3
        Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Enabled = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = True
        Me.Label2.AutoSize = False
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.Name = "Label2"
        Me.Label1.Text = "Pieces available  (Double click to add to track)"
        Me.Label1.Size = New System.Drawing.Size(153, 33)
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.TabIndex = 1
        Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Enabled = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        Me.Label1.AutoSize = False
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Name = "Label1"
        Me.Controls.Add(Command1)
        Me.Controls.Add(UpDown4)
        Me.Controls.Add(Text3)
        Me.Controls.Add(Combo3)
        Me.Controls.Add(UpDown3)
        Me.Controls.Add(Text2)
        Me.Controls.Add(UpDown2)
        Me.Controls.Add(Text1)
        Me.Controls.Add(Combo2)
        Me.Controls.Add(Combo1)
        Me.Controls.Add(Frame1)
        Me.Controls.Add(List2)
        Me.Controls.Add(List1)
        Me.Controls.Add(Label10)
        Me.Controls.Add(Label9)
        Me.Controls.Add(Label8)
        Me.Controls.Add(Label7)
        Me.Controls.Add(Label6)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Label1)
        Me.Frame1.Controls.Add(chkLift)
        Me.Frame1.Controls.Add(chkInv)
        Me.Frame1.Controls.Add(chkcolor1)
        Me.Frame1.Controls.Add(chkcol2)
        Me.Frame1.Controls.Add(txtboost)
        Me.Frame1.Controls.Add(UpDown1)
        Me.Frame1.Controls.Add(Label5)
        Me.Frame1.Controls.Add(lblind)
    End Sub
	' The piece names in code order, one for each piece code 00 to FF; FormA lists the same names.
	Friend Shared ReadOnly PieceNames() As Object = New Object(){"00 flat ", "01 end station ", "02 begin station ", "03 middle station ", "04 25 up ", "05 60 up ", "06 flat to 25 up ", "07 25 up to 60 up ", "08 60 up to 25 up ", "09 25 up to flat ", "0A 25 down ", "0B 60 down ", "0C flat to 25 down ", "0D 25 down to 60 down ", "0E 60 down to 25 down ", "0F 25 down to flat ", "10 L quarter turn D5 ", "11 R quarter turn D5 ", "12 flat to L bank ", "13 flat to R bank ", "14 L bank to flat ", "15 R bank to flat ", "16 L quarter turn D5 bank ", "17 R quarter turn D5 bank ", "18 L bank to 25 up ", "19 R bank to 25 up ", "1A 25 up to L bank ", "1B 25 up to R bank ", "1C L bank to 25 down ", "1D R bank to 25 down ", "1E 25 down to L bank ", "1F 25 down to R bank ", "20 L bank ", "21 R bank ", "22 L quarter turn D5 25 up ", "23 R quarter turn D5 25 up ", "24 L quarter turn D5 25 down ", "25 R quarter turn D5 25 down ", "26 L ""S"" bend ", "27 R ""S"" bend ", "28 L vertical loop ", "29 R vertical loop ", "2A L quarter turn D3 ", "2B R quarter turn D3 ", "2C L quarter turn D3 bank ", "2D R quarter turn D3 bank ", "2E L quarter turn D3 25 up ", "2F R quarter turn D3 25 up ", "30 L quarter turn D3 25 down ", "31 R quarter turn D3 25 down ", "32 L quarter turn D1 ", "33 R quarter turn D1 ", "34 L twist  down to  up ", "35 R twist  down to  up ", "36 L twist  up to  down ", "37 R twist  up to  down ", "38 half loop  up ", "39 half loop  down ", "3A L corkscrew  up ", "3B R corkscrew  up ", "3C L corkscrew  down ", "3D R corkscrew  down ", "3E flat to 60 up ", "3F 60 up to flat ", "40 flat to 60 down ", "41 60 down to flat ", "42 tower base ", "43 tower section ", "44 flat covered ", "45 25 up covered ", "46 60 up covered ", "47 flat to 25 up covered ", "48 25 up to 60 up covered ", "49 60 up to 25 up covered ", "4A 25 up to flat covered ", "4B 25 down covered ", "4C 60 down covered ", "4D flat to 25 down covered ", "4E 25 down to 60 down covered ", "4F 60 down to 25 down covered ", "50 25 down to flat covered ", "51 L quarter turn D5 covered ", "52 R quarter turn D5 covered ", "53 L ""S"" bend covered ", "54 R ""S"" bend covered ", "55 L quarter turn D3 covered ", "56 R quarter turn D3 covered ", "57 L half banked helix  up small ", "58 R half banked helix  up small ", "59 L half banked helix  down small ", "5A R half banked helix  down small ", "5B L half banked helix  up large ", "5C R half banked helix  up large ", "5D L half banked helix  down large ", "5E R half banked helix  down large ", "5F L quarter turn D1 60 up ", "60 R quarter turn D1 60 up ", "61 L quarter turn D1 60 down ", "62 R quarter turn D1 60 down ", "63 brakes ", "64 booster ", "65 ", "66 L quarter turn banked helix large up ", "67 R quarter turn banked helix large up ", "68 L quarter turn banked helix large down ", "69 R quarter turn banked helix large down ", "6A L quarter turn helix large up ", "6B R quarter turn helix large up ", "6C L quarter turn helix large down ", "6D R quarter turn helix large down ", "6E {ride base: 2 X 2}", "6F {ride base: 4 X 4}", "70 waterfall ", "71 rapids ", "72 on ride photo ", "73 ", "74 {ride base: 1 X 5}", "75 watersplash ", "76 {shop/stall}", "77 {ride base: 1 X 2}", "78 whirlpool ", "79 {info kiosk}", "7A {ride base: 1 X 4}", "7B {ride base: 3 X 3}", "7C reverse whoa belly slope ", "7D reverse whoa belly vertical ", "7E 90 up ", "7F 90 down ", "80 60 up to 90 up ", "81 90 down to 60 down ", "82 90 up to 60 up ", "83 60 down to 90 down ", "84 brake for drop ", "85 L 1/8 OTD ", "86 R 1/8 OTD ", "87 L 1/8 DTO ", "88 R 1/8 DTO ", "89 L 1/8 bank OTD ", "8A R 1/8 bank OTD ", "8B L 1/8 bank DTO ", "8C L 1/8 bank DTO ", "8D Diag flat ", "8E Diag 25 up ", "8F Diag 60 up ", "90 Diag flat to 25 up ", "91 Diag 25 up to 60 up ", "92 Diag 60 up to 25 up ", "93 Diag 25 up to flat ", "94 Diag 25 down ", "95 Diag60 down ", "96 Diag flat to 25 down ", "97 Diag 25 down to 60 down ", "98 Diag 60 down to 25 down ", "99 Diag 25 down to flat ", "9A Diag flat to 60 up ", "9B Diag 60 up to flat ", "9C Diag flat to 60 down ", "9D Diag 60 down to flat ", "9E Diag flat to L bank ", "9F Diag flat to R bank ", "A0 Diag L bank to flat ", "A1 Diag R bank to flat ", "A2 Diag L bank to 25 up ", "A3 Diag R bank to 25 up ", "A4 Diag 25 up to L bank ", "A5 Diag 25 up to R bank ", "A6 Diag L bank to 25 down ", "A7 Diag R bank to 25 down ", "A8 Diag 25 down to L bank ", "A9 Diag 25 down to R bank ", "AA Diag L bank ", "AB Diag R bank ", "AC Log flume reverser", "AD spinning tunnel ", "AE L barrel roll  up to  down ", "AF R barrel roll  up to  down ", "B0 L barrel roll  down to  up ", "B1 R barrel roll  down to  up ", "B2 L bank to L quarter turn D3 25 up ", "B3 R bank to R quarter turn D3 25 up", "B4 L quarter turn D3 25 down to L bank", "B5 R quarter turn D3 25 down to R bank", "B6 powered lift ", "B7 L large half loop  up ", "B8 R large half loop  up ", "B9 R large half loop  down ", "BA L large half loop  down ", "BB L flyer twist  up to  down ", "BC R flyer twist  up to  down ", "BD L flyer twist  down to  up ", "BE R flyer twist  down to  up ", "BF flyer half loop  up ", "C0 flyer half loop  down ", "C1 L fly corkscrw  up to  down ", "C2 R fly corkscrw  up to  down ", "C3 L fly corkscrw  down to  up ", "C4 R fly corkscrw  down to  up ", "C5 heartline transfer up ", "C6 heartline transfer down ", "C7 L heartline roll ", "C8 R heartline roll ", "C9 mini golf hole A ", "CA mini golf hole B ", "CB mini golf hole C ", "CC mini golf hole D ", "CD ", "CE ", "CF ", "D0 ", "D1 ", "D2 ", "D3 L reverser ", "D4 R reverser ", "D5 Air Thrust top cap", "D6 Air Thrust Vertical down", "D7 Air Thrust vertical down to level", "D8 ", "D9 ", "DA ", "DB ", "DC ", "DD ", "DE ", "DF ", "E0 ", "E1 ", "E2 ", "E3 ", "E4 ", "E5 ", "E6 ", "E7 ", "E8 ", "E9 ", "EA ", "EB ", "EC ", "ED ", "EE ", "EF ", "F0 ", "F1 ", "F2 ", "F3 ", "F4 ", "F5 ", "F6 ", "F7 ", "F8 ", "F9 ", "FA ", "FB ", "FC ", "FD ", "FE ", "FF END OF TRACK"}
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents UpDown3 As System.Windows.Forms.Label
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents UpDown2 As System.Windows.Forms.Label
	Public WithEvents UpDown4 As System.Windows.Forms.Label
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents List2 As System.Windows.Forms.ListBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents lblind As System.Windows.Forms.Label
	Public WithEvents txtboost As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents chkLift As System.Windows.Forms.CheckBox
	Public WithEvents chkInv As System.Windows.Forms.CheckBox
	Public WithEvents chkcolor1 As System.Windows.Forms.CheckBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents chkcol2 As System.Windows.Forms.CheckBox
	Public WithEvents UpDown1 As System.Windows.Forms.Label
#End Region 
End Class
