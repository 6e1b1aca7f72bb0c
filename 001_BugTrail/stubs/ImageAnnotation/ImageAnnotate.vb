' Stand-in for the ImageAnnotation control (oImageAnnotate), outside code that can't be had here.
' A PictureBox on which the mouse draws rectangles, ellipses, lines and freehand strokes (the
' ActiveTool decides which) over the image while the drawing-mode menu is active; Save writes the
' image with the shapes drawn into it.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace ImageAnnotation

    Public Class oImageAnnotate
        Inherits PictureBox

        Public Enum DrawToolType
            SELECT_TOOL
            dtPointer
            dtRectangle
            dtEllipse
            dtLine
            dtPolygon
        End Enum

        Public Property ActiveTool As DrawToolType = DrawToolType.SELECT_TOOL
        ''' <summary>The shapes drawn and not yet saved into the image.</summary>
        Public Property GraphicsList As ArrayList
        ''' <summary>Turns True when a shape is drawn, False once Save has written the shapes.</summary>
        Public Property ImageChanged As Boolean
        Public Property InputImage As Image
        Public Property NetRectangle As Rectangle
        Public Property DrawNetRectangle As Boolean
        Public Property Owner As Form

        Private drawMenu As New ContextMenu
        Private callerMenu As ContextMenu
        Private current As Shape

        Private Class Shape
            Public Tool As DrawToolType
            Public Points As New List(Of Point)

            Public Sub Draw(ByVal g As Graphics, ByVal p As Pen)
                If Points.Count < 2 Then Return
                Dim a As Point = Points(0), b As Point = Points(Points.Count - 1)
                Dim r As New Rectangle(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Abs(a.X - b.X), Math.Abs(a.Y - b.Y))
                Select Case Tool
                    Case DrawToolType.dtRectangle
                        g.DrawRectangle(p, r)
                    Case DrawToolType.dtEllipse
                        g.DrawEllipse(p, r)
                    Case DrawToolType.dtLine
                        g.DrawLine(p, a, b)
                    Case DrawToolType.dtPolygon
                        g.DrawLines(p, Points.ToArray())
                End Select
            End Sub
        End Class

        Public Sub New()
            drawMenu.MenuItems.Add("Delete All", AddressOf mnuDeleteAll_Click)
            drawMenu.MenuItems.Add("Normal", AddressOf mnuNormal_Click)
        End Sub

        Public Sub Initialize()
            GraphicsList = New ArrayList
        End Sub

        ''' <summary>
        ''' False: menu becomes the picture's context menu. True: drawing mode; the picture gets its
        ''' own menu, whose "Normal" clicks the last item of menu (the one that toggles drawing mode).
        ''' </summary>
        Public Sub enableContext(ByVal drawingMode As Boolean, ByVal menu As ContextMenu)
            If drawingMode Then
                callerMenu = menu
                ContextMenu = drawMenu
            Else
                ContextMenu = menu
            End If
        End Sub

        Private Sub mnuNormal_Click(ByVal sender As Object, ByVal e As EventArgs)
            callerMenu.MenuItems(callerMenu.MenuItems.Count - 1).PerformClick()
        End Sub

        Public Sub mnuDeleteAll_Click(ByVal sender As Object, ByVal e As EventArgs)
            If GraphicsList IsNot Nothing Then GraphicsList.Clear()
            Invalidate()
        End Sub

        ''' <summary>
        ''' Writes the shown image with the shapes drawn into it (PNG). The result becomes the shown
        ''' image and the shapes are cleared, since they are now part of it.
        ''' </summary>
        Public Sub Save(ByVal path As String)
            If Image Is Nothing Then Throw New InvalidOperationException("No image to save.")
            Dim bmp As New Bitmap(Image.Width, Image.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(Image, 0, 0, Image.Width, Image.Height)
                DrawShapes(g)
            End Using
            Using fs As New IO.FileStream(path, IO.FileMode.Create)
                bmp.Save(fs, Imaging.ImageFormat.Png)
            End Using
            Image = bmp
            If GraphicsList IsNot Nothing Then GraphicsList.Clear()
            ImageChanged = False
        End Sub

        Private Sub DrawShapes(ByVal g As Graphics)
            Using p As New Pen(Color.Red, 2)
                If GraphicsList IsNot Nothing Then
                    For Each s As Shape In GraphicsList
                        s.Draw(g, p)
                    Next
                End If
                If current IsNot Nothing Then current.Draw(g, p)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
            MyBase.OnPaint(pe)
            DrawShapes(pe.Graphics)
        End Sub

        ' Drawing happens only in drawing mode (the picture shown unscaled), with an image and a
        ' drawing tool chosen.
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left OrElse ContextMenu IsNot drawMenu OrElse Image Is Nothing _
                OrElse GraphicsList Is Nothing OrElse ActiveTool < DrawToolType.dtRectangle Then Return
            current = New Shape
            current.Tool = ActiveTool
            current.Points.Add(e.Location)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If current Is Nothing Then Return
            Extend(e.Location)
            Invalidate()
        End Sub

        Private Sub Extend(ByVal pt As Point)
            If current.Tool = DrawToolType.dtPolygon OrElse current.Points.Count = 1 Then
                current.Points.Add(pt)
            Else
                current.Points(1) = pt
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If current Is Nothing Then Return
            Extend(e.Location)
            GraphicsList.Add(current)
            current = Nothing
            ImageChanged = True
            Invalidate()
        End Sub

    End Class

End Namespace
