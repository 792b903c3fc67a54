''' <summary>
''' Holds one 5x5 on/off frame indexed (x, y) and converts it to and from a grid of PictureBoxes, a
''' comma-separated string, two bitmap renderings and a quoted text form. The CSV, bitmap and text
''' methods walk rows (j) in the outer loop and columns (i) in the inner loop, so their 25 values
''' are row-major. On cells are written as 9 and off cells as 0.
''' </summary>
Public Class AnimationFrame
    ''' <summary>
    ''' Each index runs 0 to 4, so an x or y outside that range throws IndexOutOfRangeException in
    ''' the property, TogglePixel and every loop.
    ''' </summary>
    Private m_Frame(4, 4) As Boolean

    Public Sub New()
        For i As Integer = 0 To 4
            For j As Integer = 0 To 4
                m_Frame(i, j) = False
            Next
        Next
    End Sub

    Default Public Property Pixel(x As Integer, y As Integer) As Boolean
        Get
            Return m_Frame(x, y)
        End Get
        Set(ByVal value As Boolean)
            m_Frame(x, y) = value
        End Set
    End Property

    Public Sub TogglePixel(x As Integer, y As Integer)
        m_Frame(x, y) = Not m_Frame(x, y)
    End Sub

    Public Sub UpdateFrameFromPicBoxArray(ByRef pics(,) As PictureBox)
        For i As Integer = 0 To 4
            For j As Integer = 0 To 4
                ' Only a BackColor equal to Color.Red reads as on, and any other colour reads as
                ' off.
                If pics(i, j).BackColor = Color.Red Then
                    m_Frame(i, j) = True
                Else
                    m_Frame(i, j) = False
                End If
            Next
        Next
    End Sub

    Public Sub UpdatePicBoxArrayFromFrame(ByRef pics(,) As PictureBox)
        For i As Integer = 0 To 4
            For j As Integer = 0 To 4
                If m_Frame(i, j) Then
                    pics(i, j).BackColor = Color.Red
                Else
                    pics(i, j).BackColor = Color.White
                End If
            Next
        Next
    End Sub

    Public Sub UpdateFrameFromCSVString(csv As String)
        Dim s As String() = csv.Split(","c)

        Dim cnt As Integer = 0
        For j As Integer = 0 To 4
            For i As Integer = 0 To 4
                ' Field cnt maps to cell (cnt Mod 5, cnt \ 5), so field 7 sets (2, 1). Fewer than
                ' 25 fields throws, extra fields are ignored, and any value other than 9 clears
                ' the cell.
                If Int(s(cnt)) = 9 Then
                    m_Frame(i, j) = True
                Else
                    m_Frame(i, j) = False
                End If

                cnt += 1
            Next
        Next

    End Sub

    Public Function FrameToBitmap() As Bitmap
        ' Cells are 5 pixels wide and the last border line falls at 25, so each side needs 26
        ' pixels.
        Dim bmp As New Bitmap(25 + 1, 25 + 1)
        Dim gfx As Graphics = Graphics.FromImage(bmp)

        For j As Integer = 0 To 4
            For i As Integer = 0 To 4
                If m_Frame(i, j) = True Then
                    gfx.FillRectangle(Brushes.Red, i * 5, j * 5, 5, 5)
                End If
                gfx.DrawRectangle(Pens.DarkGray, i * 5, j * 5, 5, 5)
            Next
        Next
        ' Only the Graphics is released; the caller owns the returned bitmap.
        gfx.Dispose()

        Return bmp
    End Function

    Public Function FrameToBitmapLarge() As Bitmap
        ' As in FrameToBitmap, the last border line is drawn at 400, so the image needs 401 pixels
        ' per side.
        Dim bmp As New Bitmap(400 + 1, 400 + 1)
        Dim gfx As Graphics = Graphics.FromImage(bmp)

        For j As Integer = 0 To 4
            For i As Integer = 0 To 4
                If m_Frame(i, j) = True Then
                    gfx.FillRectangle(Brushes.Red, i * 80, j * 80, 80, 80)
                End If
                gfx.DrawRectangle(Pens.DarkGray, i * 80, j * 80, 80, 80)
            Next
        Next
        gfx.Dispose()

        Return bmp
    End Function

    Public Function FrameToString() As String
        ' An all-off frame gives '00000:00000:00000:00000:00000:', with a colon after every row
        ' including the last.
        Dim s As String = "'"
        For j As Integer = 0 To 4
            For i As Integer = 0 To 4
                If (m_Frame(i, j)) Then
                    s += "9"
                Else
                    s += "0"
                End If

                If (i = 4) Then
                    s += ":"
                End If
            Next
        Next

        s += "'"

        Return s
    End Function

    Public Function FrameToCSV() As String
        Dim s As String = ""
        For j As Integer = 0 To 4
            For i As Integer = 0 To 4
                If (m_Frame(i, j)) Then
                    s += "9"
                Else
                    s += "0"
                End If

                ' Leaving out the comma after the last cell gives 24 commas for 25 values, in the
                ' order UpdateFrameFromCSVString reads them.
                If Not (i = 4 And j = 4) Then
                    s += ","
                End If
            Next
        Next

        Return s
    End Function

End Class
