''' <summary>
''' Graph maps world coordinates onto a new bitmap in the PictureBox: each method multiplies x and y
''' by kx and ky, and the transform set in New adds the margin offset and flips y so that y grows
''' upward.
''' </summary>
Public Class Graph
    ''' <summary>
    ''' These hold the last point in world units, stored by Line, LineTO and PutPoint; LineTO starts
    ''' its segment here, and both are zero before any of those calls.
    ''' </summary>
    Protected xOLd, yOLd As Single
    Protected kx, ky As Single
    Protected MyPen As New Pen(Color.Black, 1)
    Protected MyBrush As New SolidBrush(Color.Black)
    Protected g As Graphics
    Protected bmp As Bitmap
    Sub New(ByRef pic As PictureBox, ByVal xmin As Single, ByVal xmax As Single, ByVal ymin As Single, ByVal ymax As Single, _
                                    ByVal dx As Single, ByVal dy As Single)

        pic.Image = New Bitmap(pic.Width, pic.Height)
        g = Graphics.FromImage(pic.Image)
        g.FillRectangle(Brushes.White, 0, 0, pic.Width, pic.Height)
        ' This gives pixels per world unit inside a margin of dx on each side, so xmax must differ
        ' from xmin; for example, width 400, dx 20 and x from 0 to 10 give kx = 36.
        kx = (pic.Width - 2 * dx) / (xmax - xmin)
        ky = (pic.Height - 2 * dy) / (ymax - ymin)
        ' ScaleTransform prepends, so points are flipped first and then translated, which puts
        ' xmin at pixel dx and ymin at pixel Height - dy.
        g.TranslateTransform(dx - xmin * kx, pic.Height - dy + ymin * ky)
        g.ScaleTransform(1, -1)

    End Sub
    'Axis is same as the box 
    Sub Axis(ByVal x1 As Double, ByVal x2 As Double, ByVal y1 As Double, ByVal y2 As Double, _
            ByVal cL As Color, ByVal index As Integer)

        ' Case 1 and case 2 draw the bottom edge at y1 and the left edge at x1, case 3 draws the
        ' top edge at y2 with the left edge, and case 4 draws axes through the world origin; any
        ' other index draws nothing.
        Select Case index
            Case 1
                MyPen.Color = cL
                g.DrawLine(MyPen, CInt(kx * x1), CInt(ky * y1), CInt(kx * x2), CInt(ky * y1))
                g.DrawLine(MyPen, CInt(kx * x1), CInt(ky * y1), CInt(kx * x1), CInt(ky * y2))
            Case 2
                MyPen.Color = cL
                g.DrawLine(MyPen, CInt(kx * x1), CInt(ky * y1), CInt(kx * x2), CInt(ky * y1))
                g.DrawLine(MyPen, CInt(kx * x1), CInt(ky * y2), CInt(kx * x1), CInt(ky * y1))
            Case 3
                MyPen.Color = cL
                g.DrawLine(MyPen, CInt(kx * x1), CInt(ky * y2), CInt(kx * x2), CInt(ky * y2))
                g.DrawLine(MyPen, CInt(kx * x1), CInt(ky * y2), CInt(kx * x1), CInt(ky * y1))
            Case 4
                MyPen.Color = cL
                g.DrawLine(MyPen, CInt(kx * x1), CInt(ky * 0), CInt(kx * x2), CInt(ky * 0))
                g.DrawLine(MyPen, CInt(kx * 0), CInt(ky * y1), CInt(kx * 0), CInt(ky * y2))
        End Select
    End Sub
    Sub Line(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, _
         ByVal cL As Color, ByVal index As Integer)
        MyPen.Color = cL
        ' DashStyle stays set on the shared MyPen, so later calls to LineTO, Axis and Plot also
        ' draw dashed after a case 2 call.
        Select Case index

            Case 1
                MyPen.DashStyle = Drawing.Drawing2D.DashStyle.Solid
                g.DrawLine(MyPen, CInt(kx * x1), CInt(ky * y1), CInt(kx * x2), CInt(ky * y2))
            Case 2
                MyPen.DashStyle = Drawing.Drawing2D.DashStyle.Dash
                g.DrawLine(MyPen, CInt(kx * x1), CInt(ky * y1), CInt(kx * x2), CInt(ky * y2))

        End Select
        ' The endpoint is stored even when the index matched no case.
        xOLd = CSng(x2)
        yOLd = CSng(y2)
    End Sub
    ''' <summary>
    ''' Call Line or PutPoint first so the segment begins at a chosen point rather than at the world
    ''' origin.
    ''' </summary>
    Sub LineTO(ByVal x As Double, ByRef y As Double, ByVal cL As Color)
        MyPen.Color = cL
        g.DrawLine(MyPen, CInt(kx * xOLd), CInt(ky * yOLd), CInt(kx * x), CInt(ky * y))
        xOLd = CSng(x)
        yOLd = CSng(y)
    End Sub
    Sub PutPoint(ByVal x As Double, ByVal y As Double, ByVal cL As Color)
        MyBrush.Color = cL
        g.FillRectangle(MyBrush, CInt(kx * x), CInt(ky * y), 1, 1)
        xOLd = CSng(x)
        yOLd = CSng(y)
    End Sub

    Sub Drawtext(ByVal s As String, ByVal x As Double, ByVal y As Double, _
                 ByVal cL As Color, ByVal fsize As Integer)
        Dim f As New Font("MS明朝", fsize, FontStyle.Regular)
        MyBrush.Color = cL
        ' Under the flipped y, text would render upside down, so the flip is undone and y is
        ' negated to reach the same pixel; the second ScaleTransform restores the flip for later
        ' calls.
        g.ScaleTransform(1, -1)
        g.DrawString(s, f, MyBrush, CSng(kx * x), CSng(-ky * (y)))
        g.ScaleTransform(1, -1)
        f.Dispose()
    End Sub
    Sub Drawtext_y_Axis1(ByVal s As String, ByVal x As Double, ByVal y As Double, _
                 ByVal cL As Color, ByVal fsize As Integer)
        Dim f As New Font("MS明朝", fsize, FontStyle.Regular)
        MyBrush.Color = cL
        g.ScaleTransform(1, -1)
        ' This shifts the label 35 pixels left of x, beside a y axis.
        g.DrawString(s, f, MyBrush, CSng(kx * x - 35), CSng(-ky * (y)))
        g.ScaleTransform(1, -1)
        f.Dispose()
    End Sub
    Sub Drawtext_y_Axis2(ByVal s As String, ByVal x As Double, ByVal y As Double, _
                 ByVal cL As Color, ByVal fsize As Integer)
        Dim f As New Font("MS明朝", fsize, FontStyle.Regular)
        MyBrush.Color = cL
        g.ScaleTransform(1, -1)
        ' This is like Drawtext_y_Axis1 but shifted 50 pixels, which leaves room for wider labels.
        g.DrawString(s, f, MyBrush, CSng(kx * x - 50), CSng(-ky * (y)))
        g.ScaleTransform(1, -1)
        f.Dispose()
    End Sub
    Sub Drawtext_x_Axis1(ByVal s As String, ByVal x As Double, ByVal y As Double, _
                 ByVal cL As Color, ByVal fsize As Integer)
        Dim f As New Font("MS明朝", fsize, FontStyle.Regular)
        MyBrush.Color = cL
        g.ScaleTransform(1, -1)
        ' In the unflipped space, +20 moves the text 20 pixels down, below an x axis.
        g.DrawString(s, f, MyBrush, CSng(kx * x), CSng(-ky * (y) + 20))
        g.ScaleTransform(1, -1)
        f.Dispose()
    End Sub
    Sub Plot(ByVal x As Double, ByVal y As Double, ByVal cL As Color, _
                                 ByVal size As Integer, ByVal index As Integer)
        ' CInt throws when a scaled coordinate is NaN or too large, and the Catch turns that into
        ' a message box instead of an exception.
        Try
            MyBrush.Color = cL
            MyPen.Color = cL
            Select Case index
                Case 1
                    ' Case 1 draws an X whose arms reach size pixels from the point, case 2 draws
                    ' a circle outline with diameter 2*size, and case 3 draws a filled disc of the
                    ' same size.
                    g.DrawLine(MyPen, CInt(kx * x) - size, CInt(ky * y) - size, CInt(kx * x) + size, CInt(ky * y) + size)
                    g.DrawLine(MyPen, CInt(kx * x) - size, CInt(ky * y) + size, CInt(kx * x) + size, CInt(ky * y) - size)
                Case 2
                    g.DrawEllipse(MyPen, CInt(kx * x) - size, CInt(ky * y) - size, 2 * size, 2 * size)
                Case 3
                    g.FillEllipse(MyBrush, CInt(kx * x) - size, CInt(ky * y) - size, 2 * size, 2 * size)
            End Select
        Catch
            MsgBox("計算が正しくありません。")
        End Try
    End Sub
End Class
