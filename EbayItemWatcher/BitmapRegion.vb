Public Class BitmapRegion

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   BitmapRegion.CreateControlRegion method
    '   Sets the shape of any control using a bitmap (the first pixel of
    '   the bitmap indicates the transparent color)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Public Shared Sub CreateControlRegion(ByVal control As Control, ByVal bitmap As Bitmap)

        ' Or does not short-circuit, so both arguments are tested; if either is missing, the
        ' control is left untouched.
        If IsNothing(control) = True Or IsNothing(bitmap) = True Then
            Return
        End If

        ' Sized to the bitmap first so the region lines up with the control.
        control.Width = bitmap.Width
        control.Height = bitmap.Height

        Dim path As System.Drawing.Drawing2D.GraphicsPath
        Dim frm As Form

        If TypeOf control Is Form Then
            ' If the control is a form
            frm = CType(control, Form)
            ' Example: a 200×100 bitmap gives a 215×135 form before the border is removed.
            frm.Width += 15    ' Add width of border 7.5 * 2 (left, right)
            frm.Height += 35    ' Add height of border and title bar 7.5 (bottom) + 25 (top)
            frm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            frm.BackgroundImage = bitmap
            ' Calculate form region from bitmap
            path = CalculateControlGraphicsPath(bitmap)
            frm.Region = New Drawing.Region(path)

            ' Version 5.0 is Windows 2000; there the region is shifted by the frame and caption
            ' sizes.
            If System.Environment.OSVersion.Version.ToString.Substring(0, 3).Equals("5.0") Then
                frm.Region.Translate(SystemInformation.FrameBorderSize.Width - 1, SystemInformation.CaptionHeight + SystemInformation.FrameBorderSize.Height - 1)
            End If

        ElseIf TypeOf control Is Button Then
            ' Other control types are resized but get no region.
            Dim btn As System.Windows.Forms.Button
            btn = CType(control, Button)
            btn.Text = ""
            btn.Cursor = System.Windows.Forms.Cursors.Hand
            btn.BackgroundImage = bitmap
            ' Calculate button region from bitmap
            path = CalculateControlGraphicsPath(bitmap)
            btn.Region = New Drawing.Region(path)
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   BitmapRegion.CalculateControlGraphicsPath method
    '   Calculates the GraphicsPath of a bitmap (based on transparent color)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Shared Function CalculateControlGraphicsPath(ByVal bitmap As Bitmap) As Drawing2D.GraphicsPath

        Dim regionPath As New Drawing2D.GraphicsPath
        ' The top-left pixel is the transparent key; every pixel matching it is left out of the
        ' region.
        Dim colour As Color = bitmap.GetPixel(0, 0)

        ' Assume the bitmap's first pixel indicates the transparent color to be
        ' excluded from region calculation.

        ' Checks every line of pixels in bitmap adding visible areas to GraphicsPath
        Dim startX As Integer
        Dim row As Integer
        Dim i As Integer
        Dim j As Integer
        ' Each row becomes 1-pixel-high rectangles, one per run of non-key pixels. Example: row 3
        ' as K A A K A adds (1,3,2,1) and (4,3,1,1).
        For row = 0 To bitmap.Height - 1
            startX = 0
            For i = 0 To bitmap.Width - 1
                If bitmap.GetPixel(i, row).Equals(colour) = False Then
                    startX = i
                    For j = startX To bitmap.Width - 1
                        ' Stop when the transparent colour is found again.
                        If bitmap.GetPixel(j, row).Equals(colour) = True Then
                            Exit For
                        End If
                    Next
                    ' Update current GraphicsPath with found (displayable) pixel.
                    regionPath.AddRectangle(New Rectangle(startX, row, j - startX, 1))
                    ' Jumps past the run; pixel j is a key pixel or past the edge, so skipping it
                    ' loses nothing.
                    i = j
                End If
            Next
        Next

        Return regionPath

    End Function

End Class
