Imports System.IO
Imports System.Reflection

''' <summary>
''' One test a job of the editor, each driving Form1's default instance, the one that
''' My.Application shows and that PreviewAnimation reads, with the rules the job rests on beside it.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The default instance rather than a new Form1, because PreviewAnimation and the application
    ''' read that same object. xUnit builds a new Form1Tests for each test, and Dispose disposes
    ''' this form, so My.Forms hands the next test a fresh Form1.
    ''' </summary>
    Private ReadOnly f As Form1 = My.Forms.Form1
    ''' <summary>
    ''' Caught overwrites this, so it holds the latest exception raised on the UI thread, and
    ''' Dispose turns it into a test failure.
    ''' </summary>
    Private thrown As Exception

    ''' <summary>
    ''' Five rows of five digits, top row first. In Lit only column 1 of the top row is 9, and Csv
    ''' turns either string into the 25-value form.
    ''' </summary>
    Private Const Blank As String = "00000 00000 00000 00000 00000"
    Private Const Lit As String = "09000 00000 00000 00000 00000"

    ''' <summary>
    ''' The handler is attached before Show so that errors during loading and the first paint are
    ''' caught. DoEvents then lets those messages run before the test reads any control.
    ''' </summary>
    Public Sub New()
        AddHandler Application.ThreadException, AddressOf Caught
        f.Show()
        Application.DoEvents()
    End Sub

    Private Sub Caught(sender As Object, e As Threading.ThreadExceptionEventArgs)
        thrown = e.Exception
    End Sub

    ''' <summary>Paints the form as it is left, then fails the test if anything on the UI thread threw.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Refresh paints the final state at once, so a paint error is raised while the handler is
        ' still attached. Removing the handler first would let such errors pass unreported.
        f.Refresh()
        Application.DoEvents()
        RemoveHandler Application.ThreadException, AddressOf Caught
        f.Dispose()
        If thrown IsNot Nothing Then Throw New Exception("UI thread threw", thrown)
    End Sub

    ''' <summary>
    ''' Boxes sit 55 pixels apart from a 10-pixel margin, so box (1, 2) is found at (65, 120).
    ''' Single throws when no box or several boxes are there, so a changed layout fails rather than
    ''' returning the wrong box.
    ''' </summary>
    Private Function Box(x As Integer, y As Integer) As PictureBox
        Return f.Controls.OfType(Of PictureBox)().Single(Function(p) p.Location = New Point(10 + x * 55, 10 + y * 55))
    End Function

    ''' <summary>Presses and releases a mouse button on the control, as the window system sends it.</summary>
    Private Shared Sub MouseClick(c As Control, Optional right As Boolean = False)
        ' WndProc is protected, so reflection calls it to hand the control raw window messages.
        ' The control then raises its own mouse events just as it would for a real click.
        Dim wndProc = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim down = If(right, &H204, &H201)
        ' The position is packed with y in the high 16 bits and x in the low ones: 5 << 16 Or 5 =
        ' 327685, the point (5, 5) inside the control. The release uses down + 1, as the summary
        ' describes.
        wndProc.Invoke(c, {Message.Create(c.Handle, down, New IntPtr(If(right, 2, 1)), New IntPtr(5 << 16 Or 5))})
        wndProc.Invoke(c, {Message.Create(c.Handle, down + 1, IntPtr.Zero, New IntPtr(5 << 16 Or 5))})
        Application.DoEvents()
    End Sub

    ''' <summary>The grid, row by row, in the form FrameToCSV writes.</summary>
    Private Function Grid() As String
        ' Cells are read row by row, so i = 7 gives x = 2 and y = 1. A red box becomes "9" and any
        ' other colour "0", so the result compares directly with a stored frame.
        Return String.Join(",", Enumerable.Range(0, 25).Select(Function(i) If(Box(i Mod 5, i \ 5).BackColor = Color.Red, "9", "0")))
    End Function

    ''' <summary>"09000 00000 ..." (rows from the top) in the form FrameToCSV writes.</summary>
    Private Shared Function Csv(rows As String) As String
        ' Spaces are dropped and every digit is joined with commas: "09000 00000 ..." becomes
        ' "0,9,0,0,0,0,..." with 25 values.
        Return String.Join(",", rows.Replace(" ", "").Select(Function(c) c.ToString()))
    End Function

    Private Function FrameCsvs() As String()
        ' Reads the stored frames in list order, so the tests check the model itself and not only
        ' the screen.
        Return f.frames.Select(Function(fr) fr.FrameToCSV).ToArray()
    End Function

    ''' <summary>Draws the list as the screen does and tells whether cell (x, y) of item i's thumbnail is red.</summary>
    Private Function ThumbLit(i As Integer, x As Integer, y As Integer) As Boolean
        Dim bmp As New Bitmap(f.lstFrames.Width, f.lstFrames.Height)
        f.lstFrames.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
        ' Each list item is taken as 26 pixels tall and each thumbnail cell as 5 pixels square,
        ' sampled 2 pixels in; item 2, cell (1, 0) reads pixel (7, 54). ToArgb is compared because
        ' Color equality also compares names, so a pixel read from a bitmap never equals the named
        ' Color.Red.
        Return bmp.GetPixel(x * 5 + 2, i * 26 + y * 5 + 2).ToArgb() = Color.Red.ToArgb()
    End Function

    ''' <summary>Acts, from the UI thread, on the modal dialog that the next click opens.</summary>
    Private Sub WhenShown(act As Action(Of Form))
        ' ShowDialog blocks the test until the dialog closes. A WinForms Timer ticks inside the
        ' dialog's own message loop on the UI thread, so it can act on the dialog. WhenShown must
        ' therefore be called before the click that opens the dialog.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o IsNot f AndAlso o.Visible)
                               ' No dialog yet, so the timer keeps polling every 50 ms.
                               If d Is Nothing Then Return
                               ' Disposing stops the timer before act runs, so a slow action or a
                               ' later dialog cannot run act a second time.
                               t.Dispose()
                               Try
                                   act(d)
                               Finally
                                   ' The dialog is closed if act left it open or threw, so
                                   ' ShowDialog returns and the test cannot hang. An exception
                                   ' from act reaches ThreadException and fails the test in
                                   ' Dispose.
                                   If d.Visible Then d.Close()
                               End Try
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Types the file name, where one is given, and presses the dialog's button with that text.</summary>
    Private Shared Sub Press(d As Control, button As String, Optional fileName As String = Nothing)
        ' The file name goes into the first ComboBox whose text is empty; First throws if there is
        ' none.
        If fileName IsNot Nothing Then d.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "").Text = fileName
        d.Controls.OfType(Of Button)().Single(Function(b) b.Text = button).PerformClick()
    End Sub

    <Fact>
    Public Sub Start_ShowsABlankGridAndFrame0()
        Assert.Equal(25, f.Controls.OfType(Of PictureBox)().Count(Function(p) p.BackColor = Color.White))
        Assert.Equal({"Frame 0"}, f.lstFrames.Items.Cast(Of String)())
        Assert.Equal({Csv(Blank)}, FrameCsvs())
        Assert.Equal(0, f.lstFrames.SelectedIndex)
    End Sub

    <Fact>
    Public Sub ClickingABox_TogglesThePixelInTheGridFrameAndThumbnail()
        MouseClick(Box(1, 0))
        Assert.Equal(Csv(Lit), Grid())
        Assert.Equal({Csv(Lit)}, FrameCsvs())
        Assert.True(ThumbLit(0, 1, 0))
        MouseClick(Box(1, 0))
        Assert.Equal({Csv(Blank)}, FrameCsvs())
        Assert.False(ThumbLit(0, 1, 0))
    End Sub

    <Fact>
    Public Sub RowAndColumnCommands_ActOnTheRightClickedBox()
        ' Each step right-clicks a box to choose a row and column, then runs a menu command, and
        ' the grids build on one another. After row 2 is on, Column off at column 1 clears only
        ' (1, 2), giving "90999"; the last step right-clicks (3, 0), so column 3 is turned on.
        Dim steps = {(f.mnuRowOn, Box(1, 2), "00000 00000 99999 00000 00000"),
                     (f.mnuColumnOff, Box(1, 2), "00000 00000 90999 00000 00000"),
                     (f.mnuToggleColumn, Box(1, 2), "09000 09000 99999 09000 09000"),
                     (f.mnuRowOff, Box(1, 2), "09000 09000 00000 09000 09000"),
                     (f.mnuToggleRow, Box(1, 2), "09000 09000 99999 09000 09000"),
                     (f.mnuColumnOn, Box(3, 0), "09090 09090 99999 09090 09090")}
        For Each s In steps
            MouseClick(s.Item2, right:=True)
            s.Item1.PerformClick()
            Assert.Equal(Csv(s.Item3), Grid())
            ' After each command the stored frame must match what the grid shows.
            Assert.Equal({Grid()}, FrameCsvs())
        Next
    End Sub

    <Fact>
    Public Sub ShiftButtons_MoveThePictureAndClearTheEdgeThatOpens()
        For i As Integer = 0 To 4
            MouseClick(Box(i, i))
        Next
        ' Pixels pushed off an edge are dropped, not wrapped. Up loses (0, 0), so Down brings back
        ' only the other four pixels, leaving the top row blank.
        Dim steps = {(f.btnUp, "09000 00900 00090 00009 00000"),
                     (f.btnDown, "00000 09000 00900 00090 00009"),
                     (f.btnLeft, "00000 90000 09000 00900 00090"),
                     (f.btnRight, "00000 09000 00900 00090 00009")}
        For Each s In steps
            s.Item1.PerformClick()
            Assert.Equal(Csv(s.Item2), Grid())
            Assert.Equal({Grid()}, FrameCsvs())
        Next
    End Sub

    <Fact>
    Public Sub InvertAndClear_FlipOrClearEveryPixel()
        MouseClick(Box(1, 0))
        ' Invert flips all 25 cells, so the single lit cell (1, 0) becomes the only 0.
        f.btnInvert.PerformClick()
        Assert.Equal({Csv("90999 99999 99999 99999 99999")}, FrameCsvs())
        f.btnClear.PerformClick()
        Assert.Equal(Csv(Blank), Grid())
        Assert.Equal({Csv(Blank)}, FrameCsvs())
    End Sub

    <Fact>
    Public Sub InsertBlank_PutsABlankFrameAtTheCurrentPositionAndShowsIt()
        MouseClick(Box(1, 0))
        ' The blank frame goes in at the selected index 0 and pushes the lit frame to index 1,
        ' while the selection stays at 0 and shows the blank.
        f.btnInsertBlank.PerformClick()
        Assert.Equal({Csv(Blank), Csv(Lit)}, FrameCsvs())
        Assert.Equal(Csv(Blank), Grid())
        Assert.Equal({"Frame 0", "Frame 1"}, f.lstFrames.Items.Cast(Of String)())
        Assert.Equal(0, f.lstFrames.SelectedIndex)
    End Sub

    <Fact>
    Public Sub Copy_InsertsADuplicateBesideTheCurrentFrame()
        MouseClick(Box(1, 0))
        f.btnCopy.PerformClick()
        Assert.Equal({Csv(Lit), Csv(Lit)}, FrameCsvs())
        ' A separate object, so a later edit to one frame leaves the other as it was.
        Assert.NotSame(f.frames(0), f.frames(1))
        Assert.Equal(2, f.lstFrames.Items.Count)
    End Sub

    <Fact>
    Public Sub Remove_DropsTheCurrentFrameShowsTheNextAndNeverTheOnlyOne()
        MouseClick(Box(1, 0))
        ' With only one frame, Remove changes nothing. With two frames, removing the selected
        ' blank at index 0 shows the lit frame that moves up into its place.
        f.btnRemove.PerformClick()
        Assert.Equal({Csv(Lit)}, FrameCsvs())
        f.btnInsertBlank.PerformClick()
        f.btnRemove.PerformClick()
        Assert.Equal({Csv(Lit)}, FrameCsvs())
        Assert.Equal(Csv(Lit), Grid())
        Assert.Equal(1, f.lstFrames.Items.Count)
    End Sub

    <Fact>
    Public Sub MoveUpAndDown_SwapWithTheNeighbourKeepItSelectedAndStopAtTheEnds()
        MouseClick(Box(1, 0))
        f.btnInsertBlank.PerformClick()
        ' Each step gives the button, the expected selected index and the expected frames. The
        ' grid stays blank because the blank frame keeps the selection as it moves. Steps 1 and 3
        ' press at an end and must leave the order unchanged.
        Dim steps = {(f.btnMoveUp, 0, {Blank, Lit}),
                     (f.btnMoveDown, 1, {Lit, Blank}),
                     (f.btnMoveDown, 1, {Lit, Blank}),
                     (f.btnMoveUp, 0, {Blank, Lit})}
        For Each s In steps
            s.Item1.PerformClick()
            Assert.Equal(s.Item3.Select(AddressOf Csv), FrameCsvs())
            Assert.Equal(s.Item2, f.lstFrames.SelectedIndex)
            Assert.Equal(Csv(Blank), Grid())
        Next
    End Sub

    <Fact>
    Public Sub SelectingAFrame_ShowsItAndKeepsEditsInTheirFrame()
        ' Two inserts at index 0 push the lit frame to index 2, so the click on (2, 0) edits frame
        ' 0. Selecting index 2 must show the lit frame and leave the edit in frame 0.
        MouseClick(Box(1, 0))
        f.btnInsertBlank.PerformClick()
        f.btnInsertBlank.PerformClick()
        MouseClick(Box(2, 0))
        f.lstFrames.SelectedIndex = 2
        Assert.Equal(Csv(Lit), Grid())
        Assert.Equal({Csv("00900 00000 00000 00000 00000"), Csv(Blank), Csv(Lit)}, FrameCsvs())
        Assert.True(ThumbLit(0, 2, 0))
        Assert.False(ThumbLit(1, 2, 0))
        Assert.True(ThumbLit(2, 1, 0))
    End Sub

    <Fact>
    Public Sub Code_ShowsTheProgramForAllFramesWithTheDelayAndCopiesIt()
        MouseClick(Box(1, 0))
        f.btnInsertBlank.PerformClick()
        f.numDelay.Value = 250
        Dim shown = "", copied = ""
        ' Registered before btnCode is clicked because the dialog is modal. The assignment to
        ' PreviewCode throws if a different form opened.
        WhenShown(Sub(d)
                      Dim code As PreviewCode = d
                      shown = code.txtCodeOut.Text
                      code.btnCopy.PerformClick()
                      copied = Clipboard.GetText()
                      code.OK_Button.PerformClick()
                  End Sub)
        f.btnCode.PerformClick()
        ' One Image line per frame, each row ending in a colon, with commas between lines but none
        ' after the last.
        Assert.Equal(String.Join(vbNewLine, "from microbit import *", "", "imgs = [",
                                 vbTab & "Image('00000:00000:00000:00000:00000:'),",
                                 vbTab & "Image('09000:00000:00000:00000:00000:')",
                                 "]", "display.show(imgs, delay=250, loop=True)"), shown)
        Assert.Equal(shown, copied)
    End Sub

    <Fact>
    Public Sub Preview_PlaysTheFramesInALoopAtTheDelayUntilOKOrCancel()
        MouseClick(Box(1, 0))
        f.btnInsertBlank.PerformClick()
        f.numDelay.Value = 50
        ' Runs twice so that both buttons are shown to stop the timer and hide the dialog.
        For Each closeWith In {"OK", "Cancel"}
            Dim preview As PreviewAnimation = Nothing
            Dim seen As New HashSet(Of Integer)
            Dim width = 0, stopped = False
            WhenShown(Sub(d)
                          preview = d
                          MouseClick(preview.picPreview)
                          Dim stopAt = Now.AddMilliseconds(400)
                          Do While Now < stopAt
                              Application.DoEvents()
                              ' For 400 ms the loop pumps messages and samples one pixel of the
                              ' shown image. With a 50 ms delay and the two frames differing
                              ' there, the sample must take exactly two colours.
                              If preview.picPreview.Image IsNot Nothing Then seen.Add(CType(preview.picPreview.Image, Bitmap).GetPixel(120, 40).ToArgb())
                          Loop
                          width = preview.picPreview.Image.Width
                          Press(preview.TableLayoutPanel1, closeWith)
                          ' Checked inside act right after Press, before the Finally in WhenShown
                          ' can close the dialog itself.
                          stopped = Not preview.Timer1.Enabled AndAlso Not preview.Visible
                      End Sub)
            f.btnPreview.PerformClick()
            Assert.Equal(50, preview.Timer1.Interval)
            Assert.Equal(401, width)
            Assert.Equal(2, seen.Count)
            Assert.True(stopped)
        Next
    End Sub

    <Fact>
    Public Sub Save_WritesACsvLineAFrameAndNothingWhenCancelled()
        ' A unique temporary name keeps runs from colliding.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".anim")
        MouseClick(Box(1, 0))
        f.btnInsertBlank.PerformClick()
        ' Cancelling must leave no file behind.
        WhenShown(Sub(d) Press(d, "Cancel", path))
        f.btnSave.PerformClick()
        Assert.False(File.Exists(path))
        WhenShown(Sub(d) Press(d, "Save", path))
        f.btnSave.PerformClick()
        ' One CSV line per frame, in list order.
        Assert.Equal({Csv(Blank), Csv(Lit)}, File.ReadAllLines(path))
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub Load_ReplacesTheFramesAndShowsTheFirst()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".anim")
        File.WriteAllLines(path, {Csv(Lit), Csv(Blank)})
        ' The extra frames show that loading replaces the list instead of appending to it.
        f.btnInsertBlank.PerformClick()
        f.btnInsertBlank.PerformClick()
        WhenShown(Sub(d) Press(d, "Open", path))
        f.btnLoad.PerformClick()
        File.Delete(path)
        Assert.Equal({Csv(Lit), Csv(Blank)}, FrameCsvs())
        Assert.Equal(Csv(Lit), Grid())
        Assert.Equal({"Frame 0", "Frame 1"}, f.lstFrames.Items.Cast(Of String)())
        Assert.Equal(0, f.lstFrames.SelectedIndex)
        ' An empty file leaves a single blank "Frame 0".
        File.WriteAllText(path, "")
        WhenShown(Sub(d) Press(d, "Open", path))
        f.btnLoad.PerformClick()
        File.Delete(path)
        Assert.Equal({Csv(Blank)}, FrameCsvs())
        Assert.Equal(Csv(Blank), Grid())
        Assert.Equal({"Frame 0"}, f.lstFrames.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub StartAgain_YesLeavesOneBlankFrameAndNoChangesNothing()
        MouseClick(Box(1, 0))
        f.btnCopy.PerformClick()
        ' No must keep both frames and the grid; Yes must reset to a single blank frame.
        WhenShown(Sub(d) Press(d, "No"))
        f.btnRestart.PerformClick()
        Assert.Equal({Csv(Lit), Csv(Lit)}, FrameCsvs())
        Assert.Equal(Csv(Lit), Grid())
        WhenShown(Sub(d) Press(d, "Yes"))
        f.btnRestart.PerformClick()
        Assert.Equal({Csv(Blank)}, FrameCsvs())
        Assert.Equal(Csv(Blank), Grid())
        Assert.Equal({"Frame 0"}, f.lstFrames.Items.Cast(Of String)())
    End Sub
End Class
