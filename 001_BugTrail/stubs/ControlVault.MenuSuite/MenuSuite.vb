' Stand-in for the ControlVault.MenuSuite menu painters, a renderer that can't be had here.
' MenuEx draws each owner-drawn menu item plainly: its image from ImageList and its text.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace ControlVault.MenuSuite

    ''' <summary>
    ''' Skin has a single value; SkinMenuPainter keeps it in its Skin property, but MenuEx draws
    ''' items the same way whatever painter or skin is set.
    ''' </summary>
    Public Enum Skin
        Office2003Silver
    End Enum

    Public Class MenuPainter
        Inherits Component

        ''' <summary>
        ''' Adding the painter to the container ties its disposal to the container's; a container of
        ''' Nothing makes this line throw.
        ''' </summary>
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>
    ''' The painter subclasses differ only in type, and each hands its container to MenuPainter.
    ''' </summary>
    Public Class Office2003MenuPainter
        Inherits MenuPainter
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class VisualStudioMenuPainter
        Inherits MenuPainter
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class PlainMenuPainter
        Inherits MenuPainter
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class SkinMenuPainter
        Inherits MenuPainter
        Public Property Skin() As Skin
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class MenuEx
        Inherits Component
        ''' <summary>
        ''' A key here both holds an item's image index and marks that its MeasureItem and DrawItem
        ''' handlers are attached, so DrawItem can look up any item it is called for.
        ''' </summary>
        Private ReadOnly _imageIndex As New Dictionary(Of MenuItem, Integer)

        Public Property MenuPainter() As MenuPainter
        Public Property ImageList() As ImageList

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' Only the first call for an item attaches the handlers; later calls just replace the
        ''' index. The events fire only for items whose OwnerDraw is True.
        ''' </summary>
        Public Sub SetImageIndex(ByVal item As MenuItem, ByVal index As Integer)
            If Not _imageIndex.ContainsKey(item) Then
                AddHandler item.MeasureItem, AddressOf MeasureItem
                AddHandler item.DrawItem, AddressOf DrawItem
            End If
            _imageIndex(item) = index
        End Sub

        ''' <summary>
        ''' Items sitting directly on the MainMenu bar get no image column and a narrow margin.
        ''' </summary>
        Private Function IsTopLevel(ByVal item As MenuItem) As Boolean
            Return TypeOf item.Parent Is MainMenu
        End Function

        Private Sub MeasureItem(ByVal sender As Object, ByVal e As MeasureItemEventArgs)
            Dim item As MenuItem = CType(sender, MenuItem)
            ' "-" is the separator caption; it gets a fixed 8 by 20 pixel cell.
            If item.Text = "-" Then
                e.ItemHeight = 8
                e.ItemWidth = 20
                Return
            End If
            ' Ampersands only mark mnemonics, so they are left out of the measurement. Example:
            ' text measuring 50 by 15 gives a height of Max(19, 20) = 20 and a width of 54 on the
            ' bar or 90 in a drop-down.
            Dim size As Size = TextRenderer.MeasureText(item.Text.Replace("&", ""), SystemInformation.MenuFont)
            e.ItemHeight = Math.Max(size.Height + 4, 20)
            e.ItemWidth = size.Width + If(IsTopLevel(item), 4, 40)
        End Sub

        Private Sub DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
            Dim item As MenuItem = CType(sender, MenuItem)
            ' Hidden items are not painted at all.
            If Not item.Visible Then Return
            Dim selected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            e.Graphics.FillRectangle(If(selected, SystemBrushes.Highlight, SystemBrushes.Menu), e.Bounds)
            If item.Text = "-" Then
                ' The separator line starts 24 pixels in, leaving the image column blank, at the
                ' cell's vertical middle.
                Dim y As Integer = e.Bounds.Top + e.Bounds.Height \ 2
                e.Graphics.DrawLine(SystemPens.ControlDark, e.Bounds.Left + 24, y, e.Bounds.Right, y)
                Return
            End If
            Dim left As Integer = e.Bounds.Left + 2
            If Not IsTopLevel(item) Then
                ' Without an ImageList, or with an index outside it, no image is drawn, but the
                ' 30-pixel column is still kept so texts stay aligned.
                Dim index As Integer = _imageIndex(item)
                If ImageList IsNot Nothing AndAlso index >= 0 AndAlso index < ImageList.Images.Count Then
                    ImageList.Draw(e.Graphics, left, e.Bounds.Top + (e.Bounds.Height - ImageList.ImageSize.Height) \ 2, index)
                End If
                left += 30
            End If
            ' A disabled item stays grey even while highlighted.
            Dim color As Color = If(Not item.Enabled, SystemColors.GrayText, If(selected, SystemColors.HighlightText, SystemColors.MenuText))
            TextRenderer.DrawText(e.Graphics, item.Text, e.Font, New Rectangle(left, e.Bounds.Top, e.Bounds.Right - left, e.Bounds.Height), color, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub
    End Class

End Namespace
