' Runs the main window of a track editor, where buttons, menus, scroll bars and the piece list all
' act on the trackdata byte array and on drawing state (x, y, z, direction, dist, trianglecount,
' res, scaler, midx, midy) held at class level. Pieces are read two bytes at a time, a piece byte
' followed by its flag byte, from offset 196 when Option2 is checked or 56 otherwise, until a
' piece byte of &HFF. Command2 and redraw reset the drawing state and hand each piece byte to
' getData. Command2 also fills List1 with each piece's name from List2, and selecting a row
' decodes that piece's flags into the check boxes. Scroll-bar events funnel into redraw, which
' takes its origin and heading from the scroll positions.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports AxMSComDlg
Partial Friend Class FormA
	Inherits System.Windows.Forms.Form

	Private Sub Command1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command1.MouseMove
		Label1.Text = "Open track file"
	End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Resets position, heading and trianglecount before walking the pieces, so each pass
        ' starts from the origin rather than from where the last one ended.
        trianglecount = 0
        direction = 0
        Picture1.CreateGraphics().Clear(System.Drawing.Color.White)
        List1.Items.Clear()
        x = 0
        y = 0
        z = 0
        Dim i As Long
        If Option2.Checked = True Then
            ' Only piece bytes are visited, and each flag byte is skipped. getData and the list
            ' entry come before the &HFF test, so the terminator is passed to getData and listed
            ' too. List1 row k therefore holds the piece at 196 + 2k, which
            ' List1_SelectedIndexChanged relies on.
            For i = 196 To 8057 Step 2
                getData(trackdata(i))
                ' The piece byte picks the List2 row whose text is listed, so byte 5 lists List2's
                ' sixth item.
                List1.Items.Add(VB6.GetItemString(List2, trackdata(i)))
                If trackdata(i) = &HFF Then Exit For
            Next
        Else
            For i = 56 To 8057 Step 2
                getData(trackdata(i))
                List1.Items.Add(VB6.GetItemString(List2, trackdata(i)))
                If trackdata(i) = &HFF Then Exit For
            Next

        End If
    End Sub

	Private Sub Command2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command2.MouseMove
		Label1.Text = "Redraw track"
	End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' Action 2 opens the control's Save As dialog; a cancelled dialog leaves no file name.
        CommonDialog1.Action = 2
        If CommonDialog1.FileName = "" Then Exit Sub
        ' Bounds 0 to 8057 make 8058 bytes, ending at the same top index the piece loops stop at.
        ' The copy is what writeRLEFile receives.
        Dim temparray(8057) As Byte
        Dim i As Long
        For i = 0 To 8057
            temparray(i) = trackdata(i)
        Next i
        ' The handler is set only after the dialog and the copy, so the message box reports
        ' failures from writeRLEFile.
        On Error GoTo SaveFailed
        writeRLEFile(CommonDialog1.FileName, temparray)
        Exit Sub
SaveFailed:
        MsgBox("Track file not saved: " & Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
    End Sub

	Private Sub Command3_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command3.MouseMove
		Label1.Text = "Save track file"
	End Sub

	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		' Ride data may show the editor non-modally; that window is closed first, since a form that
		' is shown cannot turn modal.
		If Form2.DefInstance.Visible Then Form2.DefInstance.Close()
		Form2.DefInstance.Text = "Editing " & CommonDialog1.FileName
		Form2.DefInstance.ShowDialog()
		' Closing a modal dialog only hides it; disposing it makes the next Edit load the track anew.
		Form2.DefInstance.Dispose()
        ' Rebuilds the picture from trackdata once the editor has closed.
        redraw(0)
	End Sub

	Private Sub Command4_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command4.MouseMove
		Label1.Text = "Edit track file"
	End Sub

	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		MsgBox("Roller Coaster Tycoon track editor Beta 2N. Not supported or endorsed by Chris Sawyer, Hasbro Interactive, or Infogames in any way. " & vbCr & "Visit www.coastertools.example for the latest version" & vbCr & "Special thanks to Sam Example at the RCT Technical Information Depot (http://www.trackinfo.example/tid/) for track data information", MsgBoxStyle.Information)
	End Sub

	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim targetForm As Object
		targetForm.Show()
	End Sub

	Private Sub FlatScrollBar1_Change()
        redraw(0)
	End Sub

	Private Sub FlatScrollBar2_Change()
	End Sub

	Private Sub FormA_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		dist = 0
		res = 0.1
		' Starts scaler at a fiftieth of the picture width, so 500 pixels gives 10. FormA_Resize
		' and HScroll4 later replace it with the HScroll4 value divided by ten.
		scaler = CInt(Picture1.ClientRectangle.Width / 50)
		x = 0
		y = 0
		z = 0
		direction = 0
	End Sub

	Private Sub FormA_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		' Math.Abs keeps sizes non-negative when the window is shrunk below the picture's top plus
		' the scroll bar. The picture fills the rest of the client area, with HScroll1 under it
		' and VScroll1 to its right, each matching its length.
		Picture1.Height = Math.Abs(Me.ClientRectangle.Height - Picture1.Top - HScroll1.Height)
		Picture1.Width = Math.Abs(Me.ClientRectangle.Width - VScroll1.Width)
		HScroll1.Top = Math.Abs(Picture1.Top + Picture1.Height)
		VScroll1.Left = Picture1.Width
		HScroll1.Width = Picture1.Width
		VScroll1.Height = Picture1.Height
        ' CInt rounds halves to even, so an HScroll4 value of 25 gives scaler 2 and 35 gives 4.
        scaler = CInt(HScroll4.Value / 10)
	End Sub

	Private Sub FormA_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        'Save the application's window state
        SaveSetting("RCT Track Editor", "Windowstate", "Top", CStr(Me.Top))
        SaveSetting("RCT Track Editor", "Windowstate", "Left", CStr(Me.Left))
        SaveSetting("RCT Track Editor", "Windowstate", "Width", CStr(Me.Width))
        SaveSetting("RCT Track Editor", "Windowstate", "Height", CStr(Me.Height))

	End Sub

	Private Sub HScroll1_Change(ByVal newScrollValue As Integer)
        redraw(0)
    End Sub

    Private Sub HScroll1_ThumbTrack(ByVal newScrollValue As Integer)
        redraw(0)
    End Sub

	Private Sub HScroll2_Change(ByVal newScrollValue As Integer)
        redraw(0)
    End Sub

    Private Sub HScroll2_ThumbTrack(ByVal newScrollValue As Integer)
        redraw(0)
    End Sub

	Private Sub HScroll3_Change(ByVal newScrollValue As Integer)
        ' A scroll value of 10 gives 0.1, the res the form loads with, and larger values give a
        ' smaller res.
        res = 1 / newScrollValue
        redraw(0)
    End Sub

    Private Sub HScroll3_ThumbTrack(ByVal newScrollValue As Integer)
        res = 1 / newScrollValue
        redraw(0)
    End Sub

	Private Sub HScroll4_Change(ByVal newScrollValue As Integer)
        ' Forwarding keeps the drag and release paths computing scaler the same way.
        HScroll4_ThumbTrack(newScrollValue)
    End Sub

    Private Sub HScroll4_ThumbTrack(ByVal newScrollValue As Integer)
        scaler = CInt(newScrollValue / 10)
        redraw(0)
    End Sub


	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        ' Check1 is the switch redraw reads to decide whether drawGrid runs, so choosing a piece
        ' turns the grid on.
        Check1.CheckState = System.Windows.Forms.CheckState.Checked
        ' The label shows the selected piece's byte offset; its flag byte is the next one. Index 3
        ' gives offset 202 and flags at 203, or 62 and 63 when the list was read from byte 56.
        Dim first As Integer = IIf(Option2.Checked, 196, 56)
        ' With no row selected, SelectedIndex is -1 and the offset becomes first - 2.
        lblind.Text = first + 2 * List1.SelectedIndex
        ' hexToBin splits the flag byte into bits a to H, and bits a to D drive the four check
        ' boxes directly.
        Dim bitform As bits = hexToBin(trackdata(first + 2 * List1.SelectedIndex + 1))
        chkLift.CheckState = bitform.a
        chkInv.CheckState = bitform.b
        chkcolor1.CheckState = bitform.C
        chkcol2.CheckState = bitform.D
        ' The last four bits form a number from 0 to 15 with E as the high bit, so E=1, F=0, G=1,
        ' H=1 gives 11.
        txtboost.Text = bitform.E * 8 + bitform.F * 4 + bitform.G * 2 + bitform.H
	End Sub

	Private Sub drawGrid()
		Dim a As Integer
		Dim objpen As New System.Drawing.Pen(System.Drawing.Color.Green, 1)
		' Here midx and midy are the picture centre. redraw overwrites them with the scroll
		' positions after the grid is drawn.
		midx = Int(Picture1.ClientRectangle.Width / 2)
		midy = Int(Picture1.ClientRectangle.Height / 2)
		' At least 1, so a picture narrower than 25 pixels still steps through its lines.
		gridsize = System.Math.Max(1, CInt(Picture1.ClientRectangle.Width / 50))

		Dim canvas As System.Drawing.Graphics = Picture1.CreateGraphics()
		' Lines start half a cell from the centre on each side, so the centre falls between two
		' lines. A 500-pixel-wide picture gives gridsize 10, midx 250 and vertical lines at 245
		' and 255, then 235 and 265, out to the edges.
		For a = gridsize / 2 To midx Step gridsize
            canvas.DrawLine(objpen, midx - a, 0, midx - a, Picture1.ClientRectangle.Height)
            canvas.DrawLine(objpen, midx + a, 0, midx + a, Picture1.ClientRectangle.Height)
		Next a

		For a = gridsize / 2 To midy Step gridsize
            canvas.DrawLine(objpen, 0, midy - a, Picture1.ClientRectangle.Width, midy - a)
            canvas.DrawLine(objpen, 0, midy + a, Picture1.ClientRectangle.Width, midy + a)
		Next a
		' The Graphics and the Pen are created on each call, so both are released here.
		canvas.Dispose()
		objpen.Dispose()
	End Sub

	Public Sub mnuopen_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuopen.Popup
		' Opening the menu runs the Click action at once, as the other Popup handlers below also
		' do.
		mnuopen_Click(eventSender, eventArgs)
	End Sub

	Public Sub mnuopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuopen.Click
        ' Runs the same Save As path as Command3.
        Command3_Click(Command3, New System.EventArgs())
	End Sub

	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		' Closing runs FormA_Closed, which saves the window's position.
		Me.Close()
	End Sub

	Public Sub mnuRD_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRD.Popup
		mnuRD_Click(eventSender, eventArgs)
	End Sub

	Public Sub mnuRD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRD.Click
		Form2.DefInstance.Show()
	End Sub

	Public Sub mnute_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnute.Popup
		mnute_Click(eventSender, eventArgs)
	End Sub

	Public Sub mnute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnute.Click
		' Command4 being enabled is taken as the sign that a track is loaded.
		If Command4.Enabled = True Then
            Command4_Click(Command4, New System.EventArgs())
		Else
			MsgBox("Track file must be loaded first", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
		End If
	End Sub

	Private Sub Picture4_Click()
	End Sub

	Private Sub Text1_KeyPress(ByRef KeyAscii As Short)
		Dim Text1 As Object
		If KeyAscii = 13 Then
			res = Text1.Text
		End If
	End Sub

	Private Sub Timer1_Timer()
		Dim Timer1 As Object
		Timer1.Cls()
		Timer1.Cls()
		Timer1.Cls()
		Timer1.Cls()
		Dim c As points
		direction = direction + 0.1
		c = circle1(x2, y2, z2, direction)
		Picture1.ForeColor = System.Drawing.Color.Black
		Timer1.ForeColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Black)
	End Sub

	Private Sub VScroll1_Change(ByVal newScrollValue As Integer)
        redraw(0)
	End Sub


    ''' <summary>
    ''' newScrollValue is not read. Origin and heading come from the scroll bars, with HScroll2 in
    ''' hundredths of direction, so a value of 157 gives 1.57.
    ''' </summary>
    Private Sub redraw(ByVal newScrollValue As Integer)
        trianglecount = 0
        dist = 0
        y = VScroll1.Value
        direction = HScroll2.Value / 100
        Picture1.CreateGraphics().Clear(System.Drawing.Color.White)
        ' drawGrid runs before midx and midy are reset below, so the grid stays centred on the
        ' picture while the track origin follows HScroll1 and VScroll1.
        If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then drawGrid()
        x = HScroll1.Value
        z = 0
        midx = CInt(x)
        midy = CInt(y)
        Dim i As Long
        If Option2.Checked = True Then
            ' Same walk as Command2 without filling the list; getData still receives the
            ' terminating &HFF byte before the loop exits.
            For i = 196 To 8057 Step 2
                getData(trackdata(i))
                If trackdata(i) = &HFF Then Exit For
            Next
        Else
            For i = 56 To 8057 Step 2
                getData(trackdata(i))
                If trackdata(i) = &HFF Then Exit For
            Next
        End If


    End Sub

    Private Sub VScroll2_Change(ByVal newScrollValue As Integer)
        redraw(0)
    End Sub

    Private Sub VScroll2_ThumbTrack(ByVal newScrollValue As Integer)
        redraw(0)
    End Sub

    Private Function circle1(ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double, ByRef theta As Double) As points
		Dim psi As Double
		Dim fai As Double
		Dim c As points
        ' With z1 zero the ratios are undefined, so both angles start at 0 and become pi/2 below.
        ' c then comes out as cos theta, sin theta and a z of about 0, a unit circle in the x-y
        ' plane.
        If z1 = 0 Then
            psi = 0
            fai = 0
        Else
            ' Atan returns values strictly between -pi/2 and pi/2, so after the shift below psi
            ' and fai lie strictly between 0 and pi.
            psi = System.Math.Atan(x1 / z1)
            fai = System.Math.Atan(y1 / z1)
        End If

		psi = psi + System.Math.PI / 2
		fai = fai + System.Math.PI / 2

        c.x = System.Math.Sin(psi) * System.Math.Cos(theta)
        c.y = System.Math.Sin(fai) * System.Math.Sin(theta)
        c.z = System.Math.Cos(psi) * System.Math.Cos(theta) + System.Math.Cos(fai) * System.Math.Sin(theta)
		circle1 = c
	End Function
    Private Sub HScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll1.Scroll
        ' A WinForms scroll bar raises a single Scroll event. ThumbTrack while dragging and
        ' EndScroll when an action ends are routed to the VB6-style handlers, and other event
        ' types are ignored here.
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.ThumbTrack
                HScroll1_ThumbTrack(eventArgs.NewValue)
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScroll1_Change(eventArgs.NewValue)
        End Select
    End Sub
    Private Sub HScroll2_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll2.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.ThumbTrack
                HScroll2_ThumbTrack(eventArgs.NewValue)
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScroll2_Change(eventArgs.NewValue)
        End Select
    End Sub
    Private Sub HScroll3_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll3.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.ThumbTrack
                HScroll3_ThumbTrack(eventArgs.NewValue)
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScroll3_Change(eventArgs.NewValue)
        End Select
    End Sub
    Private Sub HScroll4_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll4.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.ThumbTrack
                HScroll4_ThumbTrack(eventArgs.NewValue)
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScroll4_Change(eventArgs.NewValue)
        End Select
    End Sub
    Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.ThumbTrack
                ' Dragging VScroll1 calls redraw directly rather than through a ThumbTrack
                ' handler.
                redraw(eventArgs.NewValue)
            Case System.Windows.Forms.ScrollEventType.EndScroll
                VScroll1_Change(eventArgs.NewValue)
        End Select
    End Sub
    Private Sub VScroll2_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll2.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.ThumbTrack
                VScroll2_ThumbTrack(eventArgs.NewValue)
            Case System.Windows.Forms.ScrollEventType.EndScroll
                VScroll2_Change(eventArgs.NewValue)
        End Select
    End Sub
    Private Sub Picture1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picture1.Click

    End Sub
End Class
