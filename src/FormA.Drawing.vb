' Draws a track as a line in a tilted 3-D view on Picture1 by moving a pen piece by piece, and
' loads track data from a run-length encoded file. getData turns each piece code into drawStep,
' turn and rotate calls, and turn splits each arc into short drawStep segments with rotate calls
' between them. The pen position x, y and z, the heading direction and the tile counters dist and
' sup persist between calls, so the pieces must be drawn in track order. Command1 reads the file
' and clears the heading and counters. rleuncompress expands inputdata into trackdata and relies
' on filesize having been set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class FormA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the pen by distance tiles along the heading and by rise tiles in height, draws the red
    ''' path, then adds cross ticks and supports at the end point.
    ''' </summary>
    Public Sub drawStep(ByRef distance As Double, ByRef rise As Double, ByRef bank As Double)
        Dim pen1 As New System.Drawing.Pen(System.Drawing.Color.Red, 1)
        Dim pen2 As New System.Drawing.Pen(System.Drawing.Color.Blue, 1)
        Dim startx As Integer
        Dim starty As Integer
        Dim endx As Integer
        Dim endy As Integer

        Dim oldx, oldy, oldz As Double

        ' dist carries the fraction of a tile left over from earlier steps, so a tick falls on
        ' each whole tile of path. After a step of Sqrt(2), 0.414 is carried forward.
        dist = dist + distance
        oldx = x
        oldy = y
        oldz = z
        x = x + scaler * distance * Math.Cos(direction)
        ' VScroll2.Value / 100 is the view tilt in radians. Its cosine flattens ground depth and
        ' its sine scales height, so at a tilt of 0 every rise is drawn as no height at all.
        y = y + scaler * distance * Math.Sin(direction) * Math.Cos(VScroll2.Value / 100)
        z = z + rise * scaler * Math.Sin(VScroll2.Value / 100)
        ' Height adds straight to screen y, so a negative z draws higher up the screen. Storing
        ' these Double sums in Integer rounds them to whole pixels.
        startx = midx + oldx
        starty = midy + oldy + oldz
        endx = midx + x
        endy = midy + y + z

        Dim canvas As System.Drawing.Graphics = Picture1.CreateGraphics()
        canvas.DrawLine(pen1, startx, starty, endx, endy)

        ' Each whole tile in dist gives one tick at the step's end point and adds one to sup.
        Do While dist >= 1
            ' The tick is a line a quarter of scaler either side of the end point, across the
            ' heading. With direction 0, bank 0 and tilt 0 it runs from endy + scaler/4 to endy -
            ' scaler/4. A bank shortens its width by cos(bank) and tips it vertically by sin(bank)
            ' times the tilt's sine.
            canvas.DrawLine(pen1, endx + CInt(scaler * Math.Sin(-direction) * Math.Cos(bank * pi / 180) / 4), endy + CInt(scaler * Math.Cos(direction) * Math.Cos(bank * pi / 180) / 4 * Math.Cos(VScroll2.Value / 100)) + CInt(scaler * Math.Sin(bank * pi / 180) * Math.Sin(VScroll2.Value / 100) / 4), endx + CInt(scaler * -Math.Sin(-direction) * Math.Cos(bank * pi / 180) / 4), endy + CInt(scaler * -Math.Cos(direction) * Math.Cos(bank * pi / 180) / 4 * Math.Cos(VScroll2.Value / 100)) + CInt(scaler * -Math.Sin(bank * pi / 180) * Math.Sin(VScroll2.Value / 100) / 4))
            dist = dist - 1
            sup = sup + 1
        Loop

        Do While sup >= 4
            If z < 0 Then
                Dim l As Integer
                ' VB.Int rounds down, so a z of -3.4 gives -4, and the blue line runs 4 pixels
                ' down the screen from the end point.
                l = VB.Int(z)
                canvas.DrawLine(pen2, endx, endy, endx, endy - l)
            End If
            sup = sup - 4
        Loop
        canvas.Dispose()
        pen1.Dispose()
        pen2.Dispose()

    End Sub

    Public Sub rotate(ByRef angle As Double)

        direction = direction + angle
    End Sub

    Public Sub turn(ByRef radius As Double, ByRef angle As Double, ByRef rise As Double, ByRef bank As Double)
        Dim i As Integer
        Dim frac As Double

        ' Arc length in tiles, since angle is in radians. A radius of 2.5 through a quarter turn
        ' gives about 3.93.
        frac = System.Math.Abs(radius * angle)

        ' frac / res sets the number of segments, so a res of 0.5 gives 8 segments for that arc.
        Dim r As Short
        ' Assigning to Short rounds to the nearest whole segment count, at least one.
        r = System.Math.Max(1, frac / res)
        ' The turn is split into r equal rotations. One comes before the first segment and one
        ' follows each of the r - 1 segments, so the heading ends exactly angle further round.
        ' With r = 1 only the rotation happens and nothing is drawn.
        rotate(angle / r)
        For i = 1 To r - 1
            ' Each segment gets an equal share of the arc length and the rise. The bank stays the
            ' same all the way round.
            drawStep(radius * System.Math.Abs(angle) / r, rise / r, bank)
            rotate(angle / r)
        Next i

    End Sub

    ''' <summary>
    ''' Draws the piece with the given code by moving the pen. A tile is a distance of 1 and heights
    ''' are in tiles; up is negative, since z grows down the screen. The heading grows clockwise on
    ''' the screen, so left turns take a negative angle. Banks are in degrees, right positive.
    ''' </summary>
    Public Sub getData(ByVal piece As Byte)
        ' q is a quarter turn in radians. Sqrt(2) below is the length of one diagonal tile.
        Dim q As Double = pi / 2
        Select Case piece
            Case &H0 To &H3, &H12 To &H15, &H34 To &H37, &H44, &H63, &H64, &H70 To &H72, &H75, &H78, &H84, &HAC, &HAD, &HB6, &HBB To &HBE, &HC7, &HC8, &HD3, &HD4
                drawStep(1, 0, 0)
            Case &H20
                drawStep(1, 0, -22.5)
            Case &H21
                drawStep(1, 0, 22.5)
            Case &H4, &H45
                drawStep(1, -0.5, 0)
            Case &H5, &H46, &H7C, &H80, &H82
                drawStep(1, -2, 0)
            Case &H6, &H9, &H18 To &H1B, &H47, &H4A
                drawStep(1, -0.25, 0)
            Case &H7, &H8, &H48, &H49
                drawStep(1, -1.25, 0)
            Case &H3E, &H3F, &HC5
                drawStep(1, -1, 0)
            Case &H43, &H7D, &H7E
                ' A distance of 0 moves the pen only in height, so dist gains nothing and no tick
                ' is drawn.
                drawStep(0, -1, 0)
            Case &HA, &H4B
                drawStep(1, 0.5, 0)
            Case &HB, &H4C, &H81, &H83
                drawStep(1, 2, 0)
            Case &HC, &HF, &H1C To &H1F, &H4D, &H50
                drawStep(1, 0.25, 0)
            Case &HD, &HE, &H4E, &H4F
                drawStep(1, 1.25, 0)
            Case &H40, &H41, &HC6, &HD7
                drawStep(1, 1, 0)
            Case &H7F, &HD6
                drawStep(0, 1, 0)
            Case &H8D, &H9E To &HA1, &HAA, &HAB
                drawStep(Math.Sqrt(2), 0, 0)
            Case &H8E
                drawStep(Math.Sqrt(2), -0.5, 0)
            Case &H8F
                drawStep(Math.Sqrt(2), -2, 0)
            Case &H90, &H93, &HA2 To &HA5
                drawStep(Math.Sqrt(2), -0.25, 0)
            Case &H91, &H92
                drawStep(Math.Sqrt(2), -1.25, 0)
            Case &H9A, &H9B
                drawStep(Math.Sqrt(2), -1, 0)
            Case &H94
                drawStep(Math.Sqrt(2), 0.5, 0)
            Case &H95
                drawStep(Math.Sqrt(2), 2, 0)
            Case &H96, &H99, &HA6 To &HA9
                drawStep(Math.Sqrt(2), 0.25, 0)
            Case &H97, &H98
                drawStep(Math.Sqrt(2), 1.25, 0)
            Case &H9C, &H9D
                drawStep(Math.Sqrt(2), 1, 0)
            Case &H10, &H51
                turn(2.5, -q, 0, 0)
            Case &H11, &H52
                turn(2.5, q, 0, 0)
            Case &H16
                turn(2.5, -q, 0, -22.5)
            Case &H17
                turn(2.5, q, 0, 22.5)
            ' Sloped turns and the quarter helices rise as a 25 slope over their length.
            Case &H22, &H6A
                turn(2.5, -q, -1.25 * q, 0)
            Case &H23, &H6B
                turn(2.5, q, -1.25 * q, 0)
            Case &H24, &H6C
                turn(2.5, -q, 1.25 * q, 0)
            Case &H25, &H6D
                turn(2.5, q, 1.25 * q, 0)
            Case &H66
                turn(2.5, -q, -1.25 * q, -22.5)
            Case &H67
                turn(2.5, q, -1.25 * q, 22.5)
            Case &H68
                turn(2.5, -q, 1.25 * q, -22.5)
            Case &H69
                turn(2.5, q, 1.25 * q, 22.5)
            Case &H2A, &H55
                turn(1.5, -q, 0, 0)
            Case &H2B, &H56
                turn(1.5, q, 0, 0)
            Case &H2C
                turn(1.5, -q, 0, -22.5)
            Case &H2D
                turn(1.5, q, 0, 22.5)
            ' Corkscrews turn a quarter as they climb or fall.
            Case &H2E, &H3A, &HB2, &HC1
                turn(1.5, -q, -0.75 * q, 0)
            Case &H2F, &H3B, &HB3, &HC2
                turn(1.5, q, -0.75 * q, 0)
            Case &H30, &H3C, &HB4, &HC3
                turn(1.5, -q, 0.75 * q, 0)
            Case &H31, &H3D, &HB5, &HC4
                turn(1.5, q, 0.75 * q, 0)
            Case &H32
                turn(0.5, -q, 0, 0)
            Case &H33
                turn(0.5, q, 0, 0)
            Case &H5F
                turn(0.5, -q, -q, 0)
            Case &H60
                turn(0.5, q, -q, 0)
            Case &H61
                turn(0.5, -q, q, 0)
            Case &H62
                turn(0.5, q, q, 0)
            ' 1/8 turns are an eighth of the D5 circle.
            Case &H85, &H87, &H89, &H8B
                turn(2.5, -q / 2, 0, 0)
            Case &H86, &H88, &H8A, &H8C
                turn(2.5, q / 2, 0, 0)
            Case &H57
                ' A turn through pi at a radius of 1.5 is a half helix. It climbs or falls one
                ' tile in total and is banked the whole way.
                turn(1.5, -pi, -1, -22.5)
            Case &H58
                turn(1.5, pi, -1, 22.5)
            Case &H59
                turn(1.5, -pi, 1, -22.5)
            Case &H5A
                turn(1.5, pi, 1, 22.5)
            Case &H5B
                turn(2.5, -pi, -1, -22.5)
            Case &H5C
                turn(2.5, pi, -1, 22.5)
            Case &H5D
                turn(2.5, -pi, 1, -22.5)
            Case &H5E
                turn(2.5, pi, 1, 22.5)
            ' S bends, vertical loops and barrel rolls end a tile to the side, facing the same way.
            Case &H26, &H28, &H53, &HAE, &HB0
                turn(1.5, -q / 2, 0, 0)
                turn(1.5, q / 2, 0, 0)
            Case &H27, &H29, &H54, &HAF, &HB1
                turn(1.5, q / 2, 0, 0)
                turn(1.5, -q / 2, 0, 0)
            ' Half loops end higher or lower, facing back the way they came.
            Case &H38, &HB7, &HB8, &HBF
                ' The pen moves one tile forward and three tiles in height. The heading is then
                ' reversed, so the next piece is drawn back along the way it came.
                drawStep(1, -3, 0)
                rotate(pi)
            Case &H39, &HB9, &HBA, &HC0
                drawStep(1, 3, 0)
                rotate(pi)
            Case &HD5
                rotate(pi)
            ' Ride bases, shops, the kiosk, mini golf holes, FF and the codes without a name draw
            ' nothing.
        End Select
    End Sub

    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        direction = 0

    End Sub
    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command1.Click

        ' Only the heading, the tick counter and filesize are cleared here. The pen position and
        ' dist keep their values.
        direction = 0
        sup = 0
        filesize = 0

        ' Any error, including one raised by the dialog or the read, jumps straight to Error1, so
        ' Command4 stays disabled.
        On Error GoTo Error1

        ' Action 1 shows the file-open dialog. A cancelled dialog leaves no file name, which cannot
        ' be opened, so Edit is enabled only once a file has been read.
        CommonDialog1.Action = 1

        ' The file is read into trackdata with the buffer's current length as the limit.
        readRLEFile(CommonDialog1.FileName, trackdata, trackdata.Length)
        Command4.Enabled = True

Error1:

    End Sub
    Sub rleuncompress()

        Dim i, j As Object
        Dim buffer As Integer
        buffer = 0
        Dim entry As Byte
        ' Control bytes are read only up to filesize - 5, so the last four input bytes are never
        ' decoded. The loop limit is fixed when the loop starts.
        For i = 0 To filesize - 5 Step 1
            entry = inputdata(i)
            ' A control byte from 0 to 127 is followed by that many plus one literal bytes, which
            ' are copied unchanged.
            If entry <= 127 Then
                entry = entry + 1
                For j = 1 To entry Step 1
                    trackdata(buffer + j - 1) = inputdata(i + j)
                Next
                buffer = buffer + entry
                ' Together with the Next increment, this skips the control byte and all of its
                ' literal bytes.
                i = i + entry
            ElseIf entry > 127 Then
                Dim runvalue As Short
                ' A control byte above 127 repeats the next byte 257 minus its value times. For
                ' &HFE, runvalue is -2 and the byte is written 3 times, and for &H80 it is written
                ' 129 times.
                runvalue = CShort(entry) - 256
                entry = -runvalue + 1

                For j = 1 To entry Step 1
                    trackdata(buffer) = inputdata(i + 1)
                    buffer = buffer + 1
                Next
                ' With Next, this skips the control byte and its single value byte.
                i = i + 1
            End If
        Next

        Label1.Text = "Track File Loaded"
    End Sub
End Class
