''' <summary>
''' Plays the frames held in Form1.frames as a looping animation in picPreview, one frame per Timer1
''' tick at the delay taken from Form1.numDelay on load. While the timer is off, the paint handler
''' draws a prompt; clicking the picture starts playback. OK and Cancel both stop the timer before
''' closing.
''' </summary>
Public Class PreviewAnimation

    ''' <summary>
    ''' Kept across clicks, so playback resumes at the frame where it stopped rather than restarting
    ''' at 0.
    ''' </summary>
    Dim curr As Integer = 0

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Timer1.Enabled = False
        Me.Close()
    End Sub


    Private Sub picPreview_Paint(sender As Object, e As PaintEventArgs) Handles picPreview.Paint
        ' The prompt is drawn only while stopped; during playback the current frame image is shown
        ' unobstructed.
        If Not Me.Timer1.Enabled Then
            With e.Graphics
                Dim f As New Font("Courier New", 14, FontStyle.Bold)
                Dim sf As New StringFormat()
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                .DrawString("CLICK TO PLAY THE ANIMATION", f, Brushes.Black, New Rectangle(0, 100, 400, 200), sf)
                f.Dispose()
                sf.Dispose()
            End With
        End If
    End Sub

    Private Sub picPreview_Click(sender As Object, e As EventArgs) Handles picPreview.Click
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The old image is held so it can be disposed only after the new frame has replaced it in
        ' the control.
        Dim shown As Image = Me.picPreview.Image
        Me.picPreview.Image = Form1.frames(curr).FrameToBitmapLarge()
        If shown IsNot Nothing Then shown.Dispose()
        curr += 1
        ' With 3 frames, curr runs 0, 1, 2 and then wraps back to 0.
        If curr > Form1.frames.Count - 1 Then curr = 0
    End Sub

    Private Sub PreviewAnimation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Timer1.Interval = Form1.numDelay.Value
    End Sub
End Class
