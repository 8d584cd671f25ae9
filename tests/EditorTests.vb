' The track editor dialog, opened from Options > Ride data over the sample track.
Public Class EditorTests
    Implements IDisposable

    Private ReadOnly window As FormA
    Private ReadOnly editor As Form2

    ''' <summary>
    ''' The sample track is loaded before the main window is shown, and Ride data is clicked before
    ''' Form2.DefInstance is read, so each test starts with the editor open over the sample pieces.
    ''' </summary>
    Public Sub New()
        LoadSampleTrack()
        window = ShowMainWindow()
        window.mnuRD.PerformClick()
        editor = Form2.DefInstance
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        editor.Dispose()
        window.Dispose()
    End Sub

    Private Function Names() As String()
        ' Keeps the first two characters of each right-hand item, its hex code, so "01 end station
        ' " reads as "01".
        Return editor.List2.Items.Cast(Of Object)().Select(Function(item) item.ToString().Substring(0, 2)).ToArray()
    End Function

    Private Function Flags() As Integer()
        ' Reads the item data stored with each right-hand item, which carries that piece's flags
        ' byte.
        Return Enumerable.Range(0, editor.List2.Items.Count).Select(Function(i) Microsoft.VisualBasic.Compatibility.VB6.GetItemData(editor.List2, i)).ToArray()
    End Function

    Private Sub Add(ByVal code As Integer, ByVal before As Integer)
        ' Selects the insertion point on the right, then the left entry at index code, whose code
        ' the tests take to equal its index, and double-clicks it; before may be -1 for no
        ' selection.
        editor.List2.SelectedIndex = before
        editor.List1.SelectedIndex = code
        Raise(editor.List1, "OnDoubleClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub LoadShowsTheRideAndItsPieces()
        ' Text1, Text2 and Text3 show bytes 37, 36 and 40 (2, 4, 10), and the three combo indices
        ' equal bytes 0, 1 and 6.
        Assert.Equal({"02", "00", "06", "04", "09", "2B", "0A", "FF"}, Names())
        Assert.Equal({0, 0, &H80, &HA3, 0, 0, &H10, 0}, Flags())
        Assert.Equal({&HF, 2, 1}, {editor.Combo1.SelectedIndex, editor.Combo2.SelectedIndex, editor.Combo3.SelectedIndex})
        Assert.Equal({"2", "4", "10"}, {editor.Text1.Text, editor.Text2.Text, editor.Text3.Text})
    End Sub

    <Fact>
    Public Sub AddingInsertsAPieceWithClearFlagsBeforeTheSelectedOne()
        ' Inserting before index 3 puts 63 ahead of 04, and the flags &HA3 move with 04 to index
        ' 4.
        Add(&H63, 3)
        Assert.Equal({"02", "00", "06", "63", "04", "09", "2B", "0A", "FF"}, Names())
        Assert.Equal({0, 0, &H80, 0, &HA3, 0, 0, &H10, 0}, Flags())
        ' The check boxes show the flags of the piece now selected.
        Assert.Equal(Flags()(editor.List2.SelectedIndex) >= &H80, editor.chkLift.Checked)
        Add(&H1, 0)
        Assert.Equal("01", Names()(0))
        Assert.Equal({0, 0, 0, &H80, 0, &HA3}, Flags().Take(6))
        ' With no piece selected on the right there is nothing to add before.
        Add(&H1, -1)
        ' Eight pieces plus two insertions give 10, so the third add changed nothing.
        Assert.Equal(10, Names().Length)
    End Sub

    <Fact>
    Public Sub RemovingDropsTheDoubleClickedPiece()
        ' Index 2 is piece 06, so its flags &H80 leave with it.
        editor.List2.SelectedIndex = 2
        Raise(editor.List2, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"02", "00", "04", "09", "2B", "0A", "FF"}, Names())
        Assert.Equal({0, 0, &HA3, 0, 0, &H10, 0}, Flags())
        ' A double-click below the pieces, with none selected, removes nothing.
        editor.List2.SelectedIndex = -1
        Raise(editor.List2, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(7, Names().Length)
    End Sub

    <Fact>
    Public Sub TickedFlagsStayWithTheirPiece()
        ' &HA3 splits into &H80 for lift, &H20 for the first colour and 3 for boost.
        editor.List2.SelectedIndex = 3
        Assert.Equal({True, False, True, False}, {editor.chkLift.Checked, editor.chkInv.Checked, editor.chkcolor1.Checked, editor.chkcol2.Checked})
        Assert.Equal("3", editor.txtboost.Text)
        editor.List2.SelectedIndex = 1
        Assert.Equal({0, 0, &H80, &HA3, 0, 0, &H10, 0}, Flags())
        Raise(editor.chkLift, "OnClick", EventArgs.Empty)
        Raise(editor.chkcolor1, "OnClick", EventArgs.Empty)
        ' Moving away and back commits the ticked boxes to piece 1 as &H80 + &H20 = &HA0, and
        ' shows them again.
        editor.List2.SelectedIndex = 6
        editor.List2.SelectedIndex = 1
        Assert.True(editor.chkLift.Checked)
        Assert.Equal({0, &HA0, &H80, &HA3, 0, 0, &H10, 0}, Flags())
        ' The main window's piece list stays empty, so flag edits do not redraw it.
        Assert.Equal(0, window.List1.Items.Count)
    End Sub

    <Fact>
    Public Sub SaveWritesTheRideAndPiecesIntoTheTrack()
        editor.Combo1.SelectedIndex = &H13
        editor.Text1.Text = "5"
        ' The new piece 63 lands at index 1, which is then selected, so ticking chkInv gives it
        ' flags &H40.
        Add(&H63, 1)
        editor.List2.SelectedIndex = 1
        Raise(editor.chkInv, "OnClick", EventArgs.Empty)
        Dim messages = Answering(Sub() editor.Command1.PerformClick())
        Assert.Equal(2, messages.Count)
        Assert.Equal({&H13, 2, 1, 4, 5, 10}, {trackdata(0), trackdata(1), trackdata(6), trackdata(36), trackdata(37), trackdata(40)}.Select(Function(b) CInt(b)))
        ' Pairs from byte 196 hold code then flags: 02/0, the inserted 63/&H40, then 00, 06 and 04
        ' shifted one pair on.
        Assert.Equal({&H2, 0, &H63, &H40, &H0, 0, &H6, &H80, &H4, &HA3}, trackdata.Skip(196).Take(10).Select(Function(b) CInt(b)))
        ' Nine pieces put FF in pair 8, at byte 212.
        Assert.Equal(&HFF, trackdata(196 + 2 * 8))
    End Sub

End Class
