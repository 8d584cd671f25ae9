Partial Class FormA
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuopen = New System.Windows.Forms.MenuItem
        Me._sep_0 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnute = New System.Windows.Forms.MenuItem
        Me.spacer1 = New System.Windows.Forms.MenuItem
        Me.render = New System.Windows.Forms.MenuItem
        Me.mnuRD = New System.Windows.Forms.MenuItem
        Me.CommonDialog1 = New AxMSComDlg.AxCommonDialog
        Me.Picture2 = New System.Windows.Forms.Panel
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command4 = New System.Windows.Forms.Button
        Me.Command5 = New System.Windows.Forms.Button
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.lblType = New System.Windows.Forms.Label
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Picture3 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.HScroll2 = New System.Windows.Forms.HScrollBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.HScroll3 = New System.Windows.Forms.HScrollBar
        Me.Zoom = New System.Windows.Forms.Label
        Me.HScroll4 = New System.Windows.Forms.HScrollBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.VScroll2 = New System.Windows.Forms.VScrollBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.List1 = New System.Windows.Forms.ListBox
        Me.List2 = New System.Windows.Forms.ListBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkLift = New System.Windows.Forms.CheckBox
        Me.chkInv = New System.Windows.Forms.CheckBox
        Me.chkcolor1 = New System.Windows.Forms.CheckBox
        Me.chkcol2 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtboost = New System.Windows.Forms.TextBox
        Me.UpDown1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblind = New System.Windows.Forms.Label
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.HScroll1 = New System.Windows.Forms.HScrollBar
        Me.VScroll1 = New System.Windows.Forms.VScrollBar
        Me.mnuFile.Text = "&File"
        Me.mnuopen.Text = "&Save track..."
        Me._sep_0.Text = "-"
        Me.mnuExit.Text = "E&xit"
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem(){Me.mnuopen, Me._sep_0, Me.mnuExit})
        Me.mnuOptions.Text = "&Options"
        Me.mnute.Text = "&Track editor..."
        Me.spacer1.Text = "-"
        Me.render.Text = "&Render"
        Me.mnuRD.Text = "&Ride data..."
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem(){Me.mnute, Me.spacer1, Me.render, Me.mnuRD})
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem(){Me.mnuFile, Me.mnuOptions})
        Me.Picture2.Location = New System.Drawing.Point(0, 0)
        Me.Picture2.Size = New System.Drawing.Size(700, 32)
        Me.Picture2.Name = "Picture2"
        Me.Command1.Text = "Open"
        Me.Command1.Location = New System.Drawing.Point(4, 4)
        Me.Command1.Size = New System.Drawing.Size(60, 24)
        Me.Command1.Name = "Command1"
        Me.Command2.Text = "Redraw"
        Me.Command2.Location = New System.Drawing.Point(68, 4)
        Me.Command2.Size = New System.Drawing.Size(60, 24)
        Me.Command2.Name = "Command2"
        Me.Command3.Text = "Save"
        Me.Command3.Location = New System.Drawing.Point(132, 4)
        Me.Command3.Size = New System.Drawing.Size(60, 24)
        Me.Command3.Name = "Command3"
        Me.Command4.Text = "Edit"
        Me.Command4.Enabled = False
        Me.Command4.Location = New System.Drawing.Point(196, 4)
        Me.Command4.Size = New System.Drawing.Size(60, 24)
        Me.Command4.Name = "Command4"
        Me.Command5.Text = "About"
        Me.Command5.Location = New System.Drawing.Point(260, 4)
        Me.Command5.Size = New System.Drawing.Size(60, 24)
        Me.Command5.Name = "Command5"
        Me.Check1.Text = "Grid"
        Me.Check1.Location = New System.Drawing.Point(332, 8)
        Me.Check1.Size = New System.Drawing.Size(60, 17)
        Me.Check1.Name = "Check1"
        Me.lblType.Text = "Pieces from byte"
        Me.lblType.Location = New System.Drawing.Point(400, 9)
        Me.lblType.Size = New System.Drawing.Size(100, 17)
        Me.lblType.Name = "lblType"
        Me.Option1.Text = "56"
        Me.Option1.Location = New System.Drawing.Point(504, 8)
        Me.Option1.Size = New System.Drawing.Size(50, 17)
        Me.Option1.Name = "Option1"
        Me.Option2.Text = "196"
        Me.Option2.Checked = True
        Me.Option2.Location = New System.Drawing.Point(560, 8)
        Me.Option2.Size = New System.Drawing.Size(60, 17)
        Me.Option2.Name = "Option2"
        Me.Label1.Location = New System.Drawing.Point(4, 36)
        Me.Label1.Size = New System.Drawing.Size(300, 17)
        Me.Label1.Name = "Label1"
        Me.Picture3.Location = New System.Drawing.Point(0, 56)
        Me.Picture3.Size = New System.Drawing.Size(400, 116)
        Me.Picture3.Name = "Picture3"
        Me.Label2.Text = "Heading"
        Me.Label2.Location = New System.Drawing.Point(4, 8)
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.Name = "Label2"
        Me.HScroll2.Maximum = 637
        Me.HScroll2.Location = New System.Drawing.Point(80, 8)
        Me.HScroll2.Size = New System.Drawing.Size(200, 17)
        Me.HScroll2.Name = "HScroll2"
        Me.Label3.Text = "Resolution"
        Me.Label3.Location = New System.Drawing.Point(4, 40)
        Me.Label3.Size = New System.Drawing.Size(76, 17)
        Me.Label3.Name = "Label3"
        Me.HScroll3.Minimum = 1
        Me.HScroll3.Maximum = 59
        Me.HScroll3.Value = 10
        Me.HScroll3.Location = New System.Drawing.Point(80, 40)
        Me.HScroll3.Size = New System.Drawing.Size(200, 17)
        Me.HScroll3.Name = "HScroll3"
        Me.Zoom.Text = "Zoom"
        Me.Zoom.Location = New System.Drawing.Point(4, 72)
        Me.Zoom.Size = New System.Drawing.Size(76, 17)
        Me.Zoom.Name = "Zoom"
        Me.HScroll4.Minimum = 10
        Me.HScroll4.Maximum = 209
        Me.HScroll4.Value = 120
        Me.HScroll4.Location = New System.Drawing.Point(80, 72)
        Me.HScroll4.Size = New System.Drawing.Size(200, 17)
        Me.HScroll4.Name = "HScroll4"
        Me.Label4.Text = "View angle"
        Me.Label4.Location = New System.Drawing.Point(296, 8)
        Me.Label4.Size = New System.Drawing.Size(76, 17)
        Me.Label4.Name = "Label4"
        Me.VScroll2.Maximum = 166
        Me.VScroll2.Value = 50
        Me.VScroll2.Location = New System.Drawing.Point(320, 28)
        Me.VScroll2.Size = New System.Drawing.Size(17, 80)
        Me.VScroll2.Name = "VScroll2"
        Me.Label7.Text = "Track pieces"
        Me.Label7.Location = New System.Drawing.Point(404, 36)
        Me.Label7.Size = New System.Drawing.Size(130, 17)
        Me.Label7.Name = "Label7"
        Me.List1.Location = New System.Drawing.Point(404, 56)
        Me.List1.Size = New System.Drawing.Size(130, 116)
        Me.List1.Name = "List1"
        Me.List2.Items.AddRange(Form2.PieceNames)
        Me.List2.Visible = False
        Me.List2.Name = "List2"
        Me.Frame1.Text = "Piece"
        Me.Frame1.Location = New System.Drawing.Point(540, 36)
        Me.Frame1.Size = New System.Drawing.Size(156, 136)
        Me.Frame1.Name = "Frame1"
        Me.chkLift.Text = "Lift"
        Me.chkLift.Location = New System.Drawing.Point(8, 16)
        Me.chkLift.Size = New System.Drawing.Size(120, 17)
        Me.chkLift.Name = "chkLift"
        Me.chkInv.Text = "Inverted"
        Me.chkInv.Location = New System.Drawing.Point(8, 34)
        Me.chkInv.Size = New System.Drawing.Size(120, 17)
        Me.chkInv.Name = "chkInv"
        Me.chkcolor1.Text = "Color 1-3"
        Me.chkcolor1.Location = New System.Drawing.Point(8, 52)
        Me.chkcolor1.Size = New System.Drawing.Size(120, 17)
        Me.chkcolor1.Name = "chkcolor1"
        Me.chkcol2.Text = "Color 2-3"
        Me.chkcol2.Location = New System.Drawing.Point(8, 70)
        Me.chkcol2.Size = New System.Drawing.Size(120, 17)
        Me.chkcol2.Name = "chkcol2"
        Me.Label5.Text = "Brake/Boosters"
        Me.Label5.Location = New System.Drawing.Point(8, 90)
        Me.Label5.Size = New System.Drawing.Size(104, 17)
        Me.Label5.Name = "Label5"
        Me.txtboost.Text = "0"
        Me.txtboost.ReadOnly = True
        Me.txtboost.Location = New System.Drawing.Point(114, 88)
        Me.txtboost.Size = New System.Drawing.Size(34, 19)
        Me.txtboost.Name = "txtboost"
        Me.UpDown1.Visible = False
        Me.UpDown1.Name = "UpDown1"
        Me.Label6.Text = "Offset"
        Me.Label6.Location = New System.Drawing.Point(8, 112)
        Me.Label6.Size = New System.Drawing.Size(84, 17)
        Me.Label6.Name = "Label6"
        Me.lblind.Location = New System.Drawing.Point(114, 112)
        Me.lblind.Size = New System.Drawing.Size(34, 17)
        Me.lblind.Name = "lblind"
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.Location = New System.Drawing.Point(0, 176)
        Me.Picture1.Size = New System.Drawing.Size(683, 367)
        Me.Picture1.Name = "Picture1"
        Me.HScroll1.Maximum = 509
        Me.HScroll1.Value = 170
        Me.HScroll1.Location = New System.Drawing.Point(0, 543)
        Me.HScroll1.Size = New System.Drawing.Size(683, 17)
        Me.HScroll1.Name = "HScroll1"
        Me.VScroll1.Maximum = 509
        Me.VScroll1.Value = 90
        Me.VScroll1.Location = New System.Drawing.Point(683, 176)
        Me.VScroll1.Size = New System.Drawing.Size(17, 367)
        Me.VScroll1.Name = "VScroll1"
        Me.Picture2.Controls.Add(Command1)
        Me.Picture2.Controls.Add(Command2)
        Me.Picture2.Controls.Add(Command3)
        Me.Picture2.Controls.Add(Command4)
        Me.Picture2.Controls.Add(Command5)
        Me.Picture2.Controls.Add(Check1)
        Me.Picture2.Controls.Add(lblType)
        Me.Picture2.Controls.Add(Option1)
        Me.Picture2.Controls.Add(Option2)
        Me.Picture3.Controls.Add(Label2)
        Me.Picture3.Controls.Add(HScroll2)
        Me.Picture3.Controls.Add(Label3)
        Me.Picture3.Controls.Add(HScroll3)
        Me.Picture3.Controls.Add(Zoom)
        Me.Picture3.Controls.Add(HScroll4)
        Me.Picture3.Controls.Add(Label4)
        Me.Picture3.Controls.Add(VScroll2)
        Me.Frame1.Controls.Add(chkLift)
        Me.Frame1.Controls.Add(chkInv)
        Me.Frame1.Controls.Add(chkcolor1)
        Me.Frame1.Controls.Add(chkcol2)
        Me.Frame1.Controls.Add(Label5)
        Me.Frame1.Controls.Add(txtboost)
        Me.Frame1.Controls.Add(UpDown1)
        Me.Frame1.Controls.Add(Label6)
        Me.Frame1.Controls.Add(lblind)
        Me.Controls.Add(Picture2)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Picture3)
        Me.Controls.Add(Label7)
        Me.Controls.Add(List1)
        Me.Controls.Add(List2)
        Me.Controls.Add(Frame1)
        Me.Controls.Add(Picture1)
        Me.Controls.Add(HScroll1)
        Me.Controls.Add(VScroll1)
        Me.Text = "Track Editor"
        Me.Menu = Me.MainMenu1
        Me.ClientSize = New System.Drawing.Size(700, 560)
        Me.Name = "FormA"
    End Sub
End Class
