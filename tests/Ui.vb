' Drives the program as its user does: clicks, scrolls and the modal windows that it opens.
Module Ui

    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>
    ''' Runs action and answers each window that it opens: a file dialog gets the next of fileNames and is
    ''' confirmed (cancelled where that name is Nothing), a message box is closed and its text returned, any
    ''' other form is handed to other.
    ''' </summary>
    Function Answering(ByVal action As Action, Optional ByVal fileNames As String() = Nothing, Optional ByVal other As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim names As New Queue(Of String)(If(fileNames, New String() {}))
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Not seen.Contains(f)).ToArray()
                    seen.Add(window)
                    If window.GetType().Name = "MessageBoxForm" Then
                        messages.Add(Field(window, "msgbox_text"))
                        window.Close()
                    ElseIf window.GetType().Name = "DialogForm" Then
                        Dim controls = AllControls(window)
                        Dim name = names.Dequeue()
                        controls.First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = name
                        Dim answers = If(name Is Nothing, {"Cancel"}, {"Open", "Save"})
                        CType(controls.First(Function(c) TypeOf c Is Button AndAlso answers.Contains(c.Text)), Button).PerformClick()
                    Else
                        other(window)
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return messages
    End Function

    Private Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as the toolkit does.</summary>
    Sub Raise(ByVal target As Control, ByVal onEvent As String, ByVal args As EventArgs)
        target.GetType().GetMethod(onEvent, Hidden).Invoke(target, New Object() {args})
    End Sub

    ''' <summary>Moves a scroll bar as a click on its arrow does, ending with EndScroll.</summary>
    Sub Scroll(ByVal bar As ScrollBar, ByVal value As Integer)
        bar.Value = value
        Raise(bar, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, value))
    End Sub

    ''' <summary>Counts the pixels of a control that match, as the screen shows them once pending paints are done.</summary>
    Function PixelsShown(ByVal target As Control, ByVal match As Func(Of Drawing.Color, Boolean)) As Integer
        Using shot = Screenshot(target)
            Return Enumerable.Range(0, shot.Width * shot.Height).Count(Function(i) match(shot.GetPixel(i Mod shot.Width, i \ shot.Width)))
        End Using
    End Function

    ''' <summary>Lets pending paints and other window messages run.</summary>
    Sub Settle()
        For i = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>A control's client area as the screen shows it once pending paints are done.</summary>
    Function Screenshot(ByVal target As Control) As Drawing.Bitmap
        Settle()
        Dim area = target.RectangleToScreen(target.ClientRectangle)
        Dim shot As New Drawing.Bitmap(area.Width, area.Height)
        Using canvas = Drawing.Graphics.FromImage(shot)
            canvas.CopyFromScreen(area.Location, Drawing.Point.Empty, area.Size)
        End Using
        Return shot
    End Function

    Function Field(ByVal owner As Object, ByVal name As String) As Object
        Return owner.GetType().GetField(name, Hidden).GetValue(owner)
    End Function

    Sub SetField(ByVal owner As Object, ByVal name As String, ByVal value As Object)
        owner.GetType().GetField(name, Hidden).SetValue(owner, value)
    End Sub

    ''' <summary>
    ''' Fills trackdata with a small coaster: ride type 0F, vehicles 02, mode 01, bytes 36/37/40 = 4/2/10,
    ''' and from byte 196 the pieces of Pieces with their flags. Byte 56 holds one L quarter turn and FF.
    ''' </summary>
    Sub LoadSampleTrack()
        Array.Clear(trackdata, 0, trackdata.Length)
        trackdata(0) = &HF : trackdata(1) = 2 : trackdata(6) = 1
        trackdata(36) = 4 : trackdata(37) = 2 : trackdata(40) = 10
        trackdata(56) = &H10 : trackdata(58) = &HFF
        For i = 0 To Pieces.Length - 1
            trackdata(196 + 2 * i) = Pieces(i)(0)
            trackdata(197 + 2 * i) = Pieces(i)(1)
        Next
    End Sub

    ''' <summary>Code and flags of each piece: a station, a climb with lift and boost 3, a right turn, a descent.</summary>
    ReadOnly Pieces As Byte()() = {New Byte() {&H2, 0}, New Byte() {&H0, 0}, New Byte() {&H6, &H80}, New Byte() {&H4, &HA3},
                                   New Byte() {&H9, 0}, New Byte() {&H2B, 0}, New Byte() {&HA, &H10}, New Byte() {&HFF, 0}}

    ''' <summary>Writes data as a track file of literal runs and an empty checksum, as another editor may.</summary>
    Sub WriteLiteralFile(ByVal path As String, ByVal data As Byte())
        Using file As New IO.FileStream(path, IO.FileMode.Create)
            For start = 0 To data.Length - 1 Step 128
                Dim count = Math.Min(128, data.Length - start)
                file.WriteByte(CByte(count - 1))
                file.Write(data, start, count)
            Next
            file.Write(New Byte(3) {}, 0, 4)
        End Using
    End Sub

    Function TempFile(ByVal extension As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & extension)
    End Function

    ''' <summary>The main window as Main starts it, shown.</summary>
    Function ShowMainWindow() As FormA
        ' An error in an event handler fails the test instead of waiting in the toolkit's error dialog.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim window As New FormA()
        window.Show()
        Application.DoEvents()
        Return window
    End Function

End Module
