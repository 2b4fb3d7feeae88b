Imports System.Drawing
Imports System.Drawing.Drawing2D
Public Class dashboarddrawing1
    ''' <summary>
    ''' Draws a pie from grid column 3. The first four rows get their own slices and the rest become
    ''' "Other". The grid needs at least four rows. The pie is drawn on a bitmap that becomes the box's
    ''' Image, so the box's own repaint keeps it; the same rows leave the Image as it is.
    ''' </summary>
    Public Sub draw1(ByVal dg1 As DataGridView, ByVal picturebox1 As PictureBox)
        Dim bmp As New Bitmap(picturebox1.Width, picturebox1.Height)
        Dim g1 As Graphics = Graphics.FromImage(bmp)
        Dim key1 As String = ""
        g1.SmoothingMode = SmoothingMode.HighQuality
        g1.Clear(Color.White)
        Dim Font1 As New Font("Arial", 8)
        Dim startangle As Double = 0
        Dim degrees As Double
        Dim total As Double = 0

        ' The total covers every row, so the four slices plus Other make 360 degrees.
        For i As Integer = 0 To dg1.Rows.Count - 1
            total = total + Convert.ToDouble(dg1.Rows(i).Cells(3).Value)
            key1 = key1 & dg1.Rows(i).Cells(0).Value & "=" & dg1.Rows(i).Cells(3).Value & ";"
        Next
        If picturebox1.Image IsNot Nothing AndAlso CStr(picturebox1.Tag) = key1 Then
            g1.Dispose() : Font1.Dispose() : bmp.Dispose()
            Return
        End If
        picturebox1.Tag = key1
        picturebox1.Image = bmp

        Dim defaultBrushes As Brush() = New Brush(4) {Brushes.Orange, Brushes.BlanchedAlmond, Brushes.LightCoral, Brushes.LightGreen, Brushes.Olive}
        For i As Integer = 0 To 3
            ' For example, a value of 50 out of 200 gives 90 degrees. Angles are rounded only when
            ' drawn.
            degrees = ((Convert.ToDouble(dg1.Rows(i).Cells(3).Value)) / total) * 360
            g1.FillPie(defaultBrushes(i), 15, 15, 170, 170, CInt(startangle), CInt(degrees))
            startangle += degrees
            If degrees > 0 Then
                ' Legend entries are 36 px apart starting at y=16. "Other" sits below them at
                ' y=160.
                g1.FillRectangle(defaultBrushes(i), 225, 16 + (i * 36), 20, 20)
                g1.DrawString(dg1.Rows(i).Cells(0).Value, Font1, Brushes.Blue, 260, 16 + (i * 36))
            End If
        Next
        ' "Other" is the rest of the circle.
        degrees = 360 - startangle
        g1.FillPie(defaultBrushes(4), 15, 15, 170, 170, CInt(startangle), CInt(degrees))
        If degrees > 0 Then
            g1.FillRectangle(defaultBrushes(4), 225, 160, 20, 20)
            g1.DrawString("Other", Font1, Brushes.Blue, 260, 160)
        End If
        g1.Dispose() : Font1.Dispose()
    End Sub
End Class
