Public Class Form1

    ''' <summary>
    ''' The first index is the column (x) and the second is the row (y), matching the Location set
    ''' in Form1_Load.
    ''' </summary>
    Private picPixel(4, 4) As PictureBox
    Public frames As New List(Of AnimationFrame)
    ''' <summary>
    ''' This is the index in frames of the frame shown on the grid. It must stay a valid index
    ''' whenever the list selection is set.
    ''' </summary>
    Dim current As Integer = 0

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'create array of picture boxes
        Dim pic As PictureBox

        'add first frame
        Dim newFrame As New AnimationFrame
        ' One frame must exist before any handler runs, because every handler indexes
        ' frames(current).
        frames.Add(newFrame)

        'loop through row of 5
        For j As Integer = 0 To 4
            'loop through each column
            For i As Integer = 0 To 4
                'create picbox
                picPixel(i, j) = New PictureBox
                'add shortcut to control neatly
                pic = picPixel(i, j)
                pic.Size = New Size(50, 50) 'set size
                pic.BorderStyle = Windows.Forms.BorderStyle.FixedSingle 'add border
                pic.BackColor = Color.White 'set back colour
                ' The grid starts at 10 px and steps 55 px, a 50 px box plus a 5 px gap. The row
                ' and column menu handlers turn a box's position back into an index with these
                ' same numbers.
                pic.Location = New Point(10 + i * 55, 10 + j * 55) 'set location
                ' The menu handlers find the clicked box through the strip's SourceControl, so
                ' every pixel box needs this strip.
                pic.ContextMenuStrip = conStrip 'assign the contextmenustrip we created to each box
                pic = Nothing 'release the shortcut reference
                AddHandler picPixel(i, j).Click, AddressOf PictureBox_Click 'add handler for picbox click

                'add to control
                Controls.Add(picPixel(i, j))

            Next
        Next

        'load initial frame into array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)
        ' The designer preloads the item "Frame 0", so index 0 is valid before UpdateList rebuilds
        ' the list.
        lstFrames.SelectedIndex = 0
        UpdateList()
    End Sub

    ''' <summary>
    ''' This is attached to each pixel box with AddHandler in Form1_Load rather than with Handles.
    ''' </summary>
    Public Sub PictureBox_Click(sender As Object, e As MouseEventArgs)
        'change pixel status if user clicks with left mouse
        If e.Button <> MouseButtons.Left Then Exit Sub
        'get reference to specific picture box object clicked on
        Dim pic As PictureBox = sender

        'change colour
        If pic.BackColor = Color.White Then
            ' Only White and Red are used. Any colour other than White counts as lit and is turned
            ' off.
            pic.BackColor = Color.Red
        Else
            pic.BackColor = Color.White
        End If

        'update picture listbox as frame has changed
        UpdateList()
    End Sub

    Public Sub UpdateList()
        'reset listbox
        lstFrames.BeginUpdate()
        lstFrames.Items.Clear()
        For i As Integer = 0 To frames.Count - 1
            ' Str(3) gives " 3", so Trim is needed to get "Frame 3".
            lstFrames.Items.Add("Frame " + Trim(Str(i)))
        Next
        'reselect current from item
        lstFrames.SelectedIndex = current
        lstFrames.EndUpdate()
        lstFrames.Focus()
    End Sub

    ''' <summary>
    ''' This handler keeps the grid and the list in step. It first writes the grid back into
    ''' frames(current), then switches current and loads the new frame. So whenever SelectedIndex is
    ''' set, the grid must already show frames(current), or another frame's pixels get saved over
    ''' it. The -1 guard matters because UpdateList clears the items, which drops the selection
    ''' before it is set again.
    ''' </summary>
    Private Sub lstFrames_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstFrames.SelectedIndexChanged
        'ignore if nothing selected in list to avoid crash
        If lstFrames.SelectedIndex = -1 Then Exit Sub

        'save current animation first
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'change current frame to list box selection
        current = lstFrames.SelectedIndex
        'load frame pixels to picbox array
        frames(current).UpdatePicBoxArrayFromFrame(picPixel)
    End Sub

    ''' <summary>
    ''' The list is owner-drawn with fixed 26 px items. The label comes from e.Index rather than the
    ''' item text, so the item count must match frames.Count. The thumbnail sits at the item's left
    ''' edge and the label starts 50 px to its right.
    ''' </summary>
    Private Sub lstFrames_DrawItem(sender As Object, e As DrawItemEventArgs) Handles lstFrames.DrawItem
        'get graphics object
        Dim g As Graphics = e.Graphics

        'draw standard background
        e.DrawBackground()

        'if drawing a valid item then update it
        If e.Index >= 0 Then
            'draw the frame thumbnail animation
            Dim thumb As Bitmap = frames(e.Index).FrameToBitmap
            g.DrawImage(thumb, e.Bounds.X, e.Bounds.Y)
            thumb.Dispose()

            'draw text label
            Dim labelFont As New Font("Courier New", 16, FontStyle.Bold, GraphicsUnit.Pixel)
            g.DrawString("Frame " & Trim(Str(e.Index)), labelFont, Brushes.Black, e.Bounds.X + 50, e.Bounds.Y + 2)
            labelFont.Dispose()
        End If

        'draw the appropriate state for the item if highlighted
        e.DrawFocusRectangle()
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        'make sure we have the latest current frame changes
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'insert a duplicate of the current frame at the current location
        Dim newFrame As New AnimationFrame
        ' Insert puts the new frame at current and pushes the original to current + 1. Writing the
        ' grid into the new frame then leaves two equal frames, and current stays on the earlier
        ' one.
        frames.Insert(current, newFrame)

        'update frame in list from picbox
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list box
        UpdateList()
    End Sub

    ''' <summary>
    ''' Rows are copied top to bottom, so each source row below is read before it is overwritten.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        'loop through row of 5 (ignoring bottom row)
        For j As Integer = 0 To 3
            'loop through each column
            For i As Integer = 0 To 4
                'move pixel from beneeth up one row
                picPixel(i, j).BackColor = picPixel(i, j + 1).BackColor
            Next
        Next

        'clear bottom row
        For i As Integer = 0 To 4
            picPixel(i, 4).BackColor = Color.White
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

    End Sub

    ''' <summary>
    ''' Rows are copied bottom to top, so each source row above is read before it is overwritten.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        'loop through row of 5 (ignoring top row)
        For j As Integer = 4 To 1 Step -1
            'loop through each column
            For i As Integer = 0 To 4
                'move pixel from above down one row
                picPixel(i, j).BackColor = picPixel(i, j - 1).BackColor
            Next
        Next

        'clear top row
        For i As Integer = 0 To 4
            picPixel(i, 0).BackColor = Color.White
        Next

        'update frame in array
        UpdateList()
        frames(current).UpdateFrameFromPicBoxArray(picPixel)


    End Sub

    ''' <summary>
    ''' Here j walks the columns. Columns are copied left to right, so each source column is read
    ''' before it is overwritten.
    ''' </summary>
    Private Sub btnLeft_Click(sender As Object, e As EventArgs) Handles btnLeft.Click
        'loop through row of 5 (ignoring right column)
        For j As Integer = 0 To 3
            'loop through each row
            For i As Integer = 0 To 4
                'move pixel from the right over to the left
                picPixel(j, i).BackColor = picPixel(j + 1, i).BackColor
            Next
        Next

        'clear right most column
        For i As Integer = 0 To 4
            picPixel(4, i).BackColor = Color.White
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

    End Sub

    ''' <summary>
    ''' Columns are copied right to left, so each source column is read before it is overwritten.
    ''' </summary>
    Private Sub btnRight_Click(sender As Object, e As EventArgs) Handles btnRight.Click
        'loop through row of 5 (ignoring left column)
        For j As Integer = 4 To 1 Step -1
            'loop through each row
            For i As Integer = 0 To 4
                'move pixel from the left over to the right
                picPixel(j, i).BackColor = picPixel(j - 1, i).BackColor
            Next
        Next

        'clear left most column
        For i As Integer = 0 To 4
            picPixel(0, i).BackColor = Color.White
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        'loop through row of 5
        For j As Integer = 0 To 4
            'loop through each column
            For i As Integer = 0 To 4
                'clear
                picPixel(i, j).BackColor = Color.White
            Next
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()
    End Sub

    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        'do not move up if already at top
        If lstFrames.SelectedIndex < 1 Then Exit Sub

        'save current animation first
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'swap with the animation frame above
        Dim swap As AnimationFrame
        Dim AnimationFrames As AnimationFrame() = frames.ToArray
        With lstFrames
            ' current is set to the moved frame's new index before UpdateList. The reselect there
            ' then saves the grid, which still shows that frame, into the right slot.
            current = .SelectedIndex - 1
            swap = AnimationFrames(.SelectedIndex - 1)
            AnimationFrames(.SelectedIndex - 1) = AnimationFrames(.SelectedIndex)
            AnimationFrames(.SelectedIndex) = swap
        End With
        ' The list is rebuilt from the swapped array, so frame order and list order still match.
        frames.Clear()
        frames.AddRange(AnimationFrames)

        'reload list
        UpdateList()

        'reSELECT MOVED ITEM  
        lstFrames.SelectedIndex = current
        lstFrames.Focus()

    End Sub

    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        'do not move down if already at bottom or nothing selected
        If lstFrames.SelectedIndex < 0 Or lstFrames.SelectedIndex > lstFrames.Items.Count - 2 Or lstFrames.Items.Count = 1 Then Exit Sub

        'save current animation first
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'swap with the animation frame below
        Dim swap As AnimationFrame
        Dim AnimationFrames As AnimationFrame() = frames.ToArray
        With lstFrames
            ' current is set to the moved frame's new index before UpdateList, as in
            ' btnMoveUp_Click.
            current = .SelectedIndex + 1
            swap = AnimationFrames(.SelectedIndex + 1)
            AnimationFrames(.SelectedIndex + 1) = AnimationFrames(.SelectedIndex)
            AnimationFrames(.SelectedIndex) = swap
        End With
        frames.Clear()
        frames.AddRange(AnimationFrames)

        'reload list
        UpdateList()

        'reSELECT MOVED ITEM  
        lstFrames.SelectedIndex = current
        lstFrames.Focus()
    End Sub

    ''' <summary>
    ''' The frame is removed from frames first. If it was the last one, current is clamped to the
    ''' new last index. The frame now at current is loaded into the grid before UpdateList, so the
    ''' reselect in UpdateList saves matching pixels.
    ''' </summary>
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        'do not remove if nothing selected or its the only frame
        If lstFrames.SelectedIndex < 0 Or lstFrames.Items.Count = 1 Then Exit Sub

        'remove the current
        frames.RemoveAt(current)

        'adjust current if its not the last image
        If current > frames.Count - 1 Then current = frames.Count - 1

        'load the image into the picbox array
        frames(current).UpdatePicBoxArrayFromFrame(picPixel)

        'update listbox
        UpdateList()

        'set selected index and set focus
        lstFrames.SelectedIndex = current
        lstFrames.Focus()
    End Sub

    Private Sub btnInsertBlank_Click(sender As Object, e As EventArgs) Handles btnInsertBlank.Click
        'make sure we have the latest current frame changes
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'insert a blank frame at the current location
        Dim newFrame As New AnimationFrame
        ' The blank goes in at current, so the edited frame moves to current + 1. The grid is then
        ' loaded from the blank, so the reselect in UpdateList saves a blank grid into the blank
        ' frame.
        frames.Insert(current, newFrame)

        'update frame in list from picbox
        frames(current).UpdatePicBoxArrayFromFrame(picPixel)

        'update list box
        UpdateList()
    End Sub

    Private Sub btnInvert_Click(sender As Object, e As EventArgs) Handles btnInvert.Click

        'loop through row of 5
        For j As Integer = 0 To 4
            'loop through each column
            For i As Integer = 0 To 4
                'toggle as needed
                If picPixel(i, j).BackColor = Color.White Then
                    picPixel(i, j).BackColor = Color.Red
                Else
                    picPixel(i, j).BackColor = Color.White
                End If
            Next
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

        'SELECT CURRENt ITEM  
        lstFrames.SelectedIndex = current
        lstFrames.Focus()

    End Sub

    ''' <summary>
    ''' The row comes from the clicked box's Y position. The / divides as Double and the Integer
    ''' assignment rounds, so Y = 175 gives 165 / 55 = 3. This depends on the 10 px origin and 55 px
    ''' pitch set in Form1_Load.
    ''' </summary>
    Private Sub mnuRowOn_Click(sender As Object, e As EventArgs) Handles mnuRowOn.Click
        'get a reference to the menu item that sent the click
        Dim menuItem As ToolStripMenuItem = sender
        'get a reference to the menu strip that owns the menu item
        Dim owner As ContextMenuStrip = menuItem.Owner
        'get a reference to the picturebox that is the source of the mouse click
        Dim original As PictureBox = owner.SourceControl
        'determine the row clicked by know that we start at Y10, are 50 height and have spacing of 5
        Dim row As Integer = (original.Location.Y - 10) / 55

        'loop through each column
        For i As Integer = 0 To 4
            'set to red
            picPixel(i, row).BackColor = Color.Red
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

        'SELECT CURRENt ITEM  
        lstFrames.SelectedIndex = current
        lstFrames.Focus()

    End Sub

    ''' <summary>
    ''' The row is found from Y in the same way as in mnuRowOn_Click, so it depends on the same grid
    ''' layout.
    ''' </summary>
    Private Sub mnuRowOff_Click(sender As Object, e As EventArgs) Handles mnuRowOff.Click
        'get a reference to the menu item that sent the click
        Dim menuItem As ToolStripMenuItem = sender
        'get a reference to the menu strip that owns the menu item
        Dim owner As ContextMenuStrip = menuItem.Owner
        'get a reference to the picturebox that is the source of the mouse click
        Dim original As PictureBox = owner.SourceControl
        'determine the row clicked by know that we start at Y10, are 50 height and have spacing of 5
        Dim row As Integer = (original.Location.Y - 10) / 55

        'loop through each column
        For i As Integer = 0 To 4
            'set to white
            picPixel(i, row).BackColor = Color.White
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

        'SELECT CURRENt ITEM  
        lstFrames.SelectedIndex = current
        lstFrames.Focus()
    End Sub

    ''' <summary>
    ''' The column comes from X in the same way, so X = 120 gives 110 / 55 = 2.
    ''' </summary>
    Private Sub mnuColumnOn_Click(sender As Object, e As EventArgs) Handles mnuColumnOn.Click
        'get a reference to the menu item that sent the click
        Dim menuItem As ToolStripMenuItem = sender
        'get a reference to the menu strip that owns the menu item
        Dim owner As ContextMenuStrip = menuItem.Owner
        'get a reference to the picturebox that is the source of the mouse click
        Dim original As PictureBox = owner.SourceControl
        'determine the column clicked by know that we start at X10, are 50 width and have spacing of 5
        Dim column As Integer = (original.Location.X - 10) / 55

        'loop through each row
        For i As Integer = 0 To 4
            'set to red
            picPixel(column, i).BackColor = Color.Red
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

        'SELECT CURRENt ITEM  
        lstFrames.SelectedIndex = current
        lstFrames.Focus()

    End Sub

    ''' <summary>
    ''' The column is found from X in the same way as in mnuColumnOn_Click.
    ''' </summary>
    Private Sub mnuColumnOff_Click(sender As Object, e As EventArgs) Handles mnuColumnOff.Click
        'get a reference to the menu item that sent the click
        Dim menuItem As ToolStripMenuItem = sender
        'get a reference to the menu strip that owns the menu item
        Dim owner As ContextMenuStrip = menuItem.Owner
        'get a reference to the picturebox that is the source of the mouse click
        Dim original As PictureBox = owner.SourceControl
        'determine the column clicked by know that we start at X10, are 50 width and have spacing of 5
        Dim column As Integer = (original.Location.X - 10) / 55

        'loop through each row
        For i As Integer = 0 To 4
            'set to white
            picPixel(column, i).BackColor = Color.White
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

        'SELECT CURRENt ITEM  
        lstFrames.SelectedIndex = current
        lstFrames.Focus()
    End Sub

    Private Sub mnuToggleRow_Click(sender As Object, e As EventArgs) Handles mnuToggleRow.Click
        'get a reference to the menu item that sent the click
        Dim menuItem As ToolStripMenuItem = sender
        'get a reference to the menu strip that owns the menu item
        Dim owner As ContextMenuStrip = menuItem.Owner
        'get a reference to the picturebox that is the source of the mouse click
        Dim original As PictureBox = owner.SourceControl
        'determine the row clicked by know that we start at Y10, are 50 height and have spacing of 5
        Dim row As Integer = (original.Location.Y - 10) / 55

        'loop through each column
        For i As Integer = 0 To 4
            'toggle as needed
            If picPixel(i, row).BackColor = Color.White Then
                picPixel(i, row).BackColor = Color.Red
            Else
                picPixel(i, row).BackColor = Color.White
            End If
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

        'SELECT CURRENt ITEM 
        lstFrames.SelectedIndex = current
        lstFrames.Focus()
    End Sub

    Private Sub mnuToggleColumn_Click(sender As Object, e As EventArgs) Handles mnuToggleColumn.Click
        'get a reference to the menu item that sent the click
        Dim menuItem As ToolStripMenuItem = sender
        'get a reference to the menu strip that owns the menu item
        Dim owner As ContextMenuStrip = menuItem.Owner
        'get a reference to the picturebox that is the source of the mouse click
        Dim original As PictureBox = owner.SourceControl
        'determine the column clicked by know that we start at X10, are 50 width and have spacing of 5
        Dim column As Integer = (original.Location.X - 10) / 55

        'loop through each row
        For i As Integer = 0 To 4
            'toggle as needed
            If picPixel(column, i).BackColor = Color.White Then
                picPixel(column, i).BackColor = Color.Red
            Else
                picPixel(column, i).BackColor = Color.White
            End If
        Next

        'update frame in array
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'update list
        UpdateList()

        'SELECT CURRENt ITEM 
        lstFrames.SelectedIndex = current
        lstFrames.Focus()

    End Sub

    Private Sub btnCode_Click(sender As Object, e As EventArgs) Handles btnCode.Click
        'make sure we have the latest current frame changes
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'generate the python code for the animation
        Dim codePreview As PreviewCode
        Dim CodeOut As String
        CodeOut = "from microbit import *" & vbNewLine & vbNewLine
        CodeOut = CodeOut & "imgs = [" & vbNewLine
        For Each f As AnimationFrame In frames
            CodeOut = CodeOut & vbTab & "Image(" & f.FrameToString & ")," & vbNewLine
        Next f
        ' This cuts the string back to the trailing comma after the last Image(...) and ends it
        ' with a newline. For two frames, "Image(a),", "Image(b)," becomes "Image(a),",
        ' "Image(b)". The header lines hold no comma, so this relies on frames holding at least
        ' one frame.
        CodeOut = CodeOut.Substring(0, CodeOut.LastIndexOf(",")) & vbNewLine
        ' Str puts a leading space before non-negative numbers and Trim removes it. The designer
        ' limits numDelay to 50 to 1000 in steps of 25.
        CodeOut = CodeOut & "]" & vbNewLine & "display.show(imgs, delay=" & Trim(Str(numDelay.Value)) & ", loop=True)"

        'show the code
        codePreview = New PreviewCode
        codePreview.txtCodeOut.Text = CodeOut
        codePreview.ShowDialog()
        codePreview.Dispose()

    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        'make sure we have the latest current frame changes
        frames(current).UpdateFrameFromPicBoxArray(picPixel)

        'display preview animation page
        Dim anim As New PreviewAnimation
        anim.ShowDialog()
        anim.Dispose()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        'make new save file dialog to offer save button
        Dim sfd As New SaveFileDialog
        sfd.Title = "Save Your Animation"
        sfd.Filter = "Animation|*.anim"

        'create temporary output string
        Dim AnimationString As String = ""

        'loop over each animation frame
        For Each frame As AnimationFrame In frames
            ' Each frame is written as one CSV line, and btnLoad_Click reads the file back one
            ' frame per line.
            AnimationString += frame.FrameToCSV & vbNewLine
        Next

        ' The file is written only when the dialog returns OK. Cancelling writes nothing.
        If sfd.ShowDialog() = DialogResult.OK Then
            'User clicked OK in dialog, write the file contents
            IO.File.WriteAllText(sfd.FileName, AnimationString)
        End If

    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        'make new open file dialog to offer open button
        Dim ofd As New OpenFileDialog
        ofd.Title = "Load An Animation"
        ofd.Filter = "Animation|*.anim"

        If ofd.ShowDialog() = DialogResult.OK Then
            'User clicked OK, try to read and load the file
            Dim lines As String() = IO.File.ReadAllLines(ofd.FileName)

            'clear the frames collection
            frames.Clear()

            'loop through every line
            For i As Integer = 0 To lines.Length - 1
                'add another animation frame
                Dim newFrame As New AnimationFrame()
                ' Every line becomes a frame, blank lines included.
                newFrame.UpdateFrameFromCSVString(lines(i))
                frames.Add(newFrame)
            Next
            'an empty file gives one blank frame, so frames(0) below exists
            If frames.Count = 0 Then frames.Add(New AnimationFrame)

            'start again at the first frame
            current = 0

            'load first frame into array
            frames(0).UpdatePicBoxArrayFromFrame(picPixel)
            ' The grid already shows frames(0) and current is 0, so the save done by the selection
            ' handler writes back the same pixels.
            lstFrames.SelectedIndex = 0
            UpdateList()
        End If
    End Sub

    Private Sub btnRestart_Click(sender As Object, e As EventArgs) Handles btnRestart.Click
        If MessageBox.Show("Remove all animation frames and start again?", "Are you sure?",
                           MessageBoxButtons.YesNo) = DialogResult.Yes Then
            'remove all frames and add one frame
            'clear the frames collection
            frames.Clear()

            'add first frame
            Dim newFrame As New AnimationFrame
            frames.Add(newFrame)
            ' Only one frame remains, so current goes back to 0 before the list is rebuilt.
            current = 0
            frames(0).UpdatePicBoxArrayFromFrame(picPixel)
            UpdateList()
            lstFrames.SelectedIndex = 0
        End If
    End Sub
End Class
