' getData: where each kind of piece leaves the pen. Scale 10, view angle 0.5, from the origin heading right.
Public Class DrawingTests
    Implements IDisposable

    Private ReadOnly window As FormA = ShowMainWindow()

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
    End Sub

    ''' <summary>Draws the pieces from the origin and returns x, y, z and the heading.</summary>
    Private Function Draw(ParamArray pieces As Byte()) As Double()
        For Each name In {"x", "y", "z", "direction", "dist"}
            SetField(window, name, 0.0)
        Next
        SetField(window, "scaler", 10)
        SetField(window, "res", 0.1)
        window.VScroll2.Value = 50
        For Each piece In pieces
            window.getData(piece)
        Next
        Return {Field(window, "x"), Field(window, "y"), Field(window, "z"), Field(window, "direction")}
    End Function

    <Fact>
    Public Sub StraightPiecesStepOneTile()
        Assert.Equal({10.0, 0, 0, 0}, Draw(&H0))
        Assert.Equal(10 * Math.Sqrt(2), Draw(&H8D)(0), 6)
    End Sub

    <Fact>
    Public Sub SlopesUpRiseOnTheScreenAndSlopesDownFall()
        Dim up = Draw(&H4)
        Assert.Equal(10.0, up(0), 6)
        Assert.Equal(-0.5 * 10 * Math.Sin(0.5), up(2), 6)
        Assert.Equal(2 * 10 * Math.Sin(0.5), Draw(&HB)(2), 6)
        Assert.Equal(0.0, Draw(&H6, &H4, &H9, &HC, &HA, &HF)(2), 6)
    End Sub

    <Fact>
    Public Sub QuarterTurnsTurnToTheirSide()
        Dim left = Draw(&H10)
        Assert.Equal(-Math.PI / 2, left(3), 6)
        ' A D5 turn has a radius of 2.5 tiles; turn draws it as chords, a little inside the arc.
        Assert.InRange(left(0), 23.0, 25.0)
        Assert.InRange(left(1), -25 * Math.Cos(0.5), -23 * Math.Cos(0.5))
        Dim right = Draw(&H11)
        Assert.Equal(Math.PI / 2, right(3), 6)
        Assert.InRange(right(1), 23 * Math.Cos(0.5), 25 * Math.Cos(0.5))
        Assert.Equal(Math.PI, Draw(&H33, &H2B)(3), 6)
        ' A resolution coarser than the turn still turns it, in one segment.
        SetField(window, "res", 4.0)
        window.getData(&H33)
        Assert.Equal(1.5 * Math.PI, Field(window, "direction"), 6)
    End Sub

    <Fact>
    Public Sub BanksTiltTheCrossTiesByDegrees()
        Settle()
        SetField(window, "midx", 100)
        SetField(window, "midy", 100)
        Draw()
        SetField(window, "scaler", 100)
        window.VScroll2.Value = 157
        window.getData(&H21)
        ' Seen from the side, the tie at the end of the R bank leans 100 / 4 * sin 22.5 degrees = 10 pixels each way.
        Using shot = Screenshot(window.Picture1)
            Assert.Equal(21, Enumerable.Range(80, 41).Count(Function(y) shot.GetPixel(200, y).R > 200 AndAlso shot.GetPixel(200, y).G < 80))
        End Using
    End Sub

    <Fact>
    Public Sub TheEndPieceAndRideBasesDrawNothing()
        Assert.Equal({0.0, 0, 0, 0}, Draw(&HFF, &H6E, &H79, &HC9))
    End Sub

End Class
