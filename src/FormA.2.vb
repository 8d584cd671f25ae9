Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class FormA
    Inherits System.Windows.Forms.Form

    Public Sub step_Renamed(ByRef distance As Double, ByRef rise As Double, ByRef bank As Double)
        Dim pen1 As New System.Drawing.Pen(System.Drawing.Color.Red, 1)
        Dim pen2 As New System.Drawing.Pen(System.Drawing.Color.Blue, 1)
        Dim startx As Integer
        Dim starty As Integer
        Dim endx As Integer
        Dim endy As Integer

        Dim oldx, oldy, oldz As Double

        dist = dist + distance
        oldx = x
        oldy = y
        oldz = z
        x = x + scaler * distance * Math.Cos(direction)
        ' The scroll value divided by 100 is the view angle in radians: y shrinks by its cosine
        ' and height grows by its sine.
        y = y + scaler * distance * Math.Sin(direction) * Math.Cos(VScroll2.Value / 100)
        z = z + rise * scaler * Math.Sin(VScroll2.Value / 100)
        startx = midx + oldx
        starty = midy + oldy + oldz
        endx = midx + x
        endy = midy + y + z

        Picture1.CreateGraphics.DrawLine(pen1, startx, starty, endx, endy)

        ' One cross-tie per whole unit of accumulated distance; the remainder carries into the
        ' next call.
        Do While dist >= 1
            Picture1.ForeColor = System.Drawing.Color.Red
            Picture1.CreateGraphics.DrawLine(pen1, endx + CInt(scaler * Math.Sin(-direction) * Math.Cos(CDbl(bank) * pi / 180) / 4), endy + CInt(scaler * Math.Cos(direction) * Math.Cos(CDbl(bank) * pi / 180) / 4 * Math.Cos(VScroll2.Value / 100)) + CInt(scaler * Math.Sin(CDbl(bank)) * Math.Sin(VScroll2.Value / 100) / 4), endx + CInt(scaler * -Math.Sin(-direction) * Math.Cos(CDbl(bank) * pi / 180) / 4), endy + CInt(scaler * -Math.Cos(direction) * Math.Cos(CDbl(bank) * pi / 180) / 4 * Math.Cos(VScroll2.Value / 100)) + CInt(scaler * -Math.Sin(CDbl(bank)) * Math.Sin(VScroll2.Value / 100) / 4))
            dist = dist - 1
            sup = sup + 1
        Loop

        ' Every fourth cross-tie gets a support post, drawn only where z is negative, with a
        ' length of -z pixels.
        Do While sup >= 4
            If z < 0 Then
                Dim l As Integer
                l = VB.Int(z)
                Picture1.CreateGraphics.DrawLine(pen2, endx, endy, endx, endy - l)
            End If
            sup = sup - 4
        Loop

    End Sub

    Public Sub rotate(ByRef angle As Double)

        direction = direction + angle
    End Sub

    Public Sub turn(ByRef radius As Double, ByRef angle As Double, ByRef rise As Double, ByRef bank As Double)
        Dim i As Integer
        Dim frac As Double
        Dim fracrise As Double

        frac = System.Math.Abs(radius * angle)

        Dim r As Short
        ' Assigning to Short rounds to the nearest whole segment count.
        r = frac / res
        ' Rotating r times by angle / r turns the full angle, with r - 1 steps between.
        rotate(angle / r)
        For i = 1 To r - 1
            step_Renamed(radius * System.Math.Abs(angle) / r, rise / r, bank)
            rotate(angle / r)
        Next i

    End Sub

    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        direction = 0

    End Sub
    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command1.Click

        direction = 0
        sup = 0
        filesize = 0

        On Error GoTo Error1

        ' Action 1 shows the file-open dialog.
        CommonDialog1.Action = 1

        Command4.Enabled = True
        readRLEFile(CommonDialog1.FileName, trackdata, trackdata.Length)

Error1:

    End Sub
    Sub rleuncompress()

        Dim i, j, k As Object
        Dim buffer As Integer
        buffer = 0
        Dim entry As Byte
        ' Decodes PackBits-style runs; a control byte is never read from the last four input
        ' bytes.
        For i = 0 To filesize - 5 Step 1
            entry = inputdata(i)
            ' 0 to 127 means a literal run of entry + 1 bytes copied from the bytes that follow.
            If entry <= 127 Then
                entry = entry + 1
                For j = 1 To entry Step 1
                    trackdata(buffer + j - 1) = inputdata(i + j)
                Next
                buffer = buffer + entry
                ' Skips the literal bytes; the For step then moves past the last one.
                i = i + entry
            ElseIf entry > 127 Then
                Dim runvalue As Short
                ' 128 to 255 means entry + 1 - 256 copies of the next byte, e.g. 254 gives -2 and
                ' three copies.
                runvalue = CShort(entry) - 256
                entry = -runvalue + 1

                For j = 1 To entry Step 1
                    trackdata(buffer) = inputdata(i + 1)
                    buffer = buffer + 1
                Next
                ' Skips the repeated value byte; the For step moves to the next control byte.
                i = i + 1
            End If
        Next

        Label1.Text = "Track File Loaded"
    End Sub
End Class
