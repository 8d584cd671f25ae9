' The main window, driven through its controls and menus.
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly window As FormA

    ''' <summary>
    ''' The sample track is loaded before the window is created, so the window starts over it.
    ''' </summary>
    Public Sub New()
        LoadSampleTrack()
        window = ShowMainWindow()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
    End Sub

    ''' <summary>Opens a file through Open and its dialog.</summary>
    Private Sub OpenThroughDialog(ByVal path As String)
        ' The dialog's name box receives path and Open is pressed.
        Answering(Sub() window.Command1.PerformClick(), {path})
    End Sub

    <Fact>
    Public Sub StartsWithItsControls()
        ' List2 holds one entry per code from 00 to FF; Edit (Command4) stays disabled until a
        ' file is opened, and the scroll bars sit flush against the picture's bottom and right
        ' edges.
        Assert.True(window.Visible)
        Assert.Same(window.MainMenu1, window.Menu)
        Assert.Equal(256, window.List2.Items.Count)
        Assert.Equal("FF END OF TRACK", window.List2.Items(255))
        Assert.False(window.Command4.Enabled)
        Assert.True(window.Option2.Checked)
        Assert.Equal(window.Picture1.Bottom, window.HScroll1.Top)
        Assert.Equal(window.Picture1.Right, window.VScroll1.Left)
    End Sub

    <Fact>
    Public Sub OpenDecodesTheFileAndEnablesEdit()
        ' The copy is taken before trackdata is cleared, so opening must rebuild every byte from
        ' the literal-run file alone, whose checksum bytes are zero.
        Dim expected = CType(trackdata.Clone(), Byte())
        Dim path = TempFile(".TD4")
        WriteLiteralFile(path, expected)
        Array.Clear(trackdata, 0, trackdata.Length)
        OpenThroughDialog(path)
        Assert.Equal(expected, trackdata)
        Assert.True(window.Command4.Enabled)
    End Sub

    <Fact>
    Public Sub RedrawListsThePiecesUpToTheEndPiece()
        ' With Option2 ticked, the pieces are read in pairs from byte 196 through the FF piece.
        window.Command2.PerformClick()
        Assert.Equal({"02 begin station ", "00 flat ", "06 flat to 25 up ", "04 25 up ", "09 25 up to flat ", "2B R quarter turn D3 ", "0A 25 down ", "FF END OF TRACK"}, window.List1.Items.Cast(Of String)())
        ' The right turn leaves the pen heading down the screen; a second redraw ends where the first did.
        Assert.Equal(Math.PI / 2, Field(window, "direction"), 3)
        ' Each redraw restarts from the same origin, so a second one ends at the same x, y and z.
        Dim firstEnd = {Field(window, "x"), Field(window, "y"), Field(window, "z")}
        window.Command2.PerformClick()
        Assert.Equal(firstEnd, {Field(window, "x"), Field(window, "y"), Field(window, "z")})
        ' Option1 reads from byte 56 instead, which holds one L quarter turn and FF.
        window.Option1.Checked = True
        window.Command2.PerformClick()
        Assert.Equal({"10 L quarter turn D5 ", "FF END OF TRACK"}, window.List1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub EachViewControlRedrawsTheTrack()
        ' HScroll1 and VScroll1 set midx and midy directly; HScroll2 at 157 adds 1.57 radians to
        ' the π/2 of the right turn; HScroll3 at 5 gives res 0.2, and HScroll4 at 200 gives scaler
        ' 20.
        Scroll(window.HScroll1, 100)
        Assert.Equal(100, Field(window, "midx"))
        Scroll(window.VScroll1, 60)
        Assert.Equal(60, Field(window, "midy"))
        Scroll(window.HScroll2, 157)
        Assert.Equal(1.57 + Math.PI / 2, Field(window, "direction"), 3)
        Scroll(window.HScroll3, 5)
        Assert.Equal(0.2, Field(window, "res"), 6)
        Scroll(window.HScroll4, 200)
        Assert.Equal(20, Field(window, "scaler"))
        ' Seen from straight above the climb and descent leave no height; seen from the side they do.
        Scroll(window.VScroll2, 0)
        Assert.Equal(0.0, Field(window, "z"), 6)
        ' With scaler 20 from the step above, z ends at −0.5 × 20 = −10.
        Scroll(window.VScroll2, 157)
        Assert.Equal(-0.5 * 20, Field(window, "z"), 1)
        ' Ticking Check1 still lets a scroll redraw and set midx.
        window.Check1.Checked = True
        Scroll(window.HScroll1, 120)
        Assert.Equal(120, Field(window, "midx"))
    End Sub

    <Fact>
    Public Sub TheRedrawnTrackAndGridStayOnScreen()
        ' Red picks out the drawn track and green the grid, each by thresholds on the colour
        ' channels.
        Dim red As Func(Of Drawing.Color, Boolean) = Function(c) c.R > 200 AndAlso c.G < 80 AndAlso c.B < 80
        Dim green As Func(Of Drawing.Color, Boolean) = Function(c) c.G > 100 AndAlso c.R < 80 AndAlso c.B < 80
        Scroll(window.HScroll1, 150)
        Assert.True(PixelsShown(window.Picture1, red) > 100)
        ' Green is only counted once Check1 is ticked, and the track must still show beside the
        ' grid.
        window.Check1.Checked = True
        Scroll(window.HScroll1, 160)
        Assert.True(PixelsShown(window.Picture1, red) > 100)
        Assert.True(PixelsShown(window.Picture1, green) > 1000)
        ' A picture under 25 pixels wide, as a narrow window leaves it, still draws its grid.
        window.Picture1.Width = 20
        ' Settle lets the resize be processed before the scroll redraws.
        Settle()
        Scroll(window.HScroll1, 0)
        Assert.True(PixelsShown(window.Picture1, green) > 0)
    End Sub

    <Fact>
    Public Sub SelectingAPieceShowsItsOffsetAndFlags()
        ' The list is empty until a redraw fills it; index 3 is the fourth pair, at 196 + 2 × 3 =
        ' 202, and its &HA3 shows lift, first colour and boost 3.
        window.Command2.PerformClick()
        window.List1.SelectedIndex = 3
        Assert.Equal("202", window.lblind.Text)
        Assert.Equal({CheckState.Checked, CheckState.Unchecked, CheckState.Checked, CheckState.Unchecked},
                     {window.chkLift.CheckState, window.chkInv.CheckState, window.chkcolor1.CheckState, window.chkcol2.CheckState})
        Assert.Equal("3", window.txtboost.Text)
        ' Read from byte 56, the first piece and its flags stand at 56 and 57.
        trackdata(57) = &H80
        ' Option1 starts the list at byte 56, so piece 0 reports offset 56 and the lift flag set
        ' in byte 57.
        window.Option1.Checked = True
        window.Command2.PerformClick()
        window.List1.SelectedIndex = 0
        Assert.Equal("56", window.lblind.Text)
        Assert.True(window.chkLift.Checked)
    End Sub

    <Fact>
    Public Sub SaveAndTheFileMenuWriteAFileThatOpensAgain()
        Dim expected = CType(trackdata.Clone(), Byte())
        Dim first = TempFile(".TD4")
        Dim second = TempFile(".SV4")
        ' Command3 writes a .TD4 file and mnuopen a .SV4 one; reopening each after clearing
        ' trackdata checks that both checksum kinds read back.
        Answering(Sub() window.Command3.PerformClick(), {first})
        Answering(Sub() window.mnuopen.PerformClick(), {second})
        For Each path In {first, second}
            Array.Clear(trackdata, 0, trackdata.Length)
            OpenThroughDialog(path)
            Assert.Equal(expected, trackdata)
        Next
    End Sub

    <Fact>
    Public Sub EditOpensTheEditorModallyThenRedraws()
        Dim shownModal As Boolean
        Dim firstPiece As String = Nothing, title As String = Nothing
        Dim path = TempFile(".TD4")
        WriteLiteralFile(path, trackdata)
        OpenThroughDialog(path)
        ' midx is set without a scroll event, and must still be 150 after the editor closes and
        ' the track redraws.
        window.HScroll1.Value = 150
        ' The editor is shown modally, so it is answered from the timer: the handler records what
        ' it sees and closes it, letting PerformClick return.
        Dim editAndClose = Sub() Answering(Sub() window.mnute.PerformClick(), other:=Sub(editor)
                                                                                         shownModal = editor.Modal
                                                                                         title = editor.Text
                                                                                         firstPiece = CType(editor, Form2).List2.Items(0).ToString()
                                                                                         editor.Close()
                                                                                     End Sub)
        editAndClose()
        Assert.True(shownModal)
        Assert.Equal(150, Field(window, "midx"))
        ' Editing another file shows that file's pieces.
        trackdata(196) = 1
        WriteLiteralFile(path, trackdata)
        OpenThroughDialog(path)
        editAndClose()
        Assert.Equal("01 end station ", firstPiece)
        ' With Ride data open, Edit still opens the editor modally, titled for the file.
        window.mnuRD.PerformClick()
        shownModal = False
        editAndClose()
        Assert.True(shownModal)
        Assert.Equal("Editing " & path, title)
    End Sub

    <Fact>
    Public Sub ACancelledSaveWritesNothingAndAFailedOneSaysSo()
        ' A Nothing name cancels the dialog, and no message appears.
        Assert.Empty(Answering(Sub() window.Command3.PerformClick(), {Nothing}))
        ' TempFile("") is only a fresh name, never created, so the target's directory does not
        ' exist and the save fails with one message.
        Dim messages = Answering(Sub() window.Command3.PerformClick(), {IO.Path.Combine(TempFile(""), "x.TD4")})
        Assert.StartsWith("Track file not saved", Assert.Single(messages))
    End Sub

    <Fact>
    Public Sub TheEditorMenuWarnsWithNoTrackLoaded()
        ' The constructor filled trackdata, but no file has been opened, so Edit still refuses.
        Dim messages = Answering(Sub() window.mnute.PerformClick())
        Assert.Equal({"Track file must be loaded first"}, messages)
    End Sub

    <Fact>
    Public Sub RideDataShowsTheEditorNonModal()
        window.mnuRD.PerformClick()
        ' The editor is disposed here because the class's Dispose only disposes the main window.
        Try
            Assert.True(Form2.DefInstance.Visible)
            Assert.False(Form2.DefInstance.Modal)
        Finally
            Form2.DefInstance.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsAMessage()
        Assert.Single(Answering(Sub() window.Command5.PerformClick()))
    End Sub

    <Fact>
    Public Sub HoveringTheButtonsShowsHints()
        Dim hints As New List(Of String)
        For Each button In {window.Command1, window.Command2, window.Command3, window.Command4}
            ' Each MouseMove rewrites Label1, so it is read after every button.
            Raise(button, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
            hints.Add(window.Label1.Text)
        Next
        Assert.Equal({"Open track file", "Redraw track", "Save track file", "Edit track file"}, hints)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndSavesItsPlace()
        ' Exit stores the window's Left and Width as strings in the Windowstate section, read back
        ' with GetSetting.
        window.Left = 37
        window.mnuExit.PerformClick()
        Assert.True(window.IsDisposed)
        Assert.Equal("37", GetSetting("RCT Track Editor", "Windowstate", "Left"))
        Assert.Equal(CStr(window.Width), GetSetting("RCT Track Editor", "Windowstate", "Width"))
    End Sub

End Class
