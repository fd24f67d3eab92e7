' Paints tool strip buttons and drop-down buttons as slanted, tab-like polygons filled with a
' vertical gradient, and draws a two-line strip border. Both background overrides send the item to
' DrawingTopDocking when the strip is docked at the top, and to DrawingLeftDocking otherwise.
' DrawingLeftDocking also resizes each item: it sets the width from the strip and, for menu items,
' the height from GetHeight. The border override calls GetSelected to find a checked button and
' leaves a gap in the border under it. The four colour properties hold the gradient colours that
' each paint reads.
Imports System.Windows.Forms
Imports System.Drawing
Public Class TSPProffessionalRender
    Inherits ToolStripProfessionalRenderer

    Dim m_Working As Boolean = False 'True when the component is doing something
    'Mode 1 Variables
    Dim Strip As ToolStrip 'The toolstrip for which this class is applicable


    ''' <summary>
    ''' The defaults swap the menu strip gradient's ends, so an idle tab starts at the top with the
    ''' menu strip's end colour and fades to its begin colour.
    ''' </summary>
    Dim m_StartColor As Color = ColorTable.MenuStripGradientEnd
    Dim m_EndColor As Color = ColorTable.MenuStripGradientBegin

    ''' <summary>
    ''' Used instead of the idle colours while an item is selected, or while a drop-down button is
    ''' pressed.
    ''' </summary>
    Dim m_HoverStartColor As Color = ColorTable.ButtonSelectedGradientBegin
    Dim m_HoverEndColor As Color = ColorTable.ButtonSelectedGradientEnd


    Const BOTTOM_LEFT As Integer = 0
    Const BOTTOM_RIGHT As Integer = 3
    Const TOP_LEFT As Integer = 1
    Const TOP_RIGHT As Integer = 2


    'Returns the currently pressed down button
    Private Function GetSelected(ByVal e As ToolStripRenderEventArgs) As ToolStripButton
        ' Items are scanned in collection order, so if several buttons are checked the first one
        ' is returned; items that are not ToolStripButtons are skipped.
        Dim button As ToolStripButton
        For Each item In e.ToolStrip.Items
            If TypeOf (item) Is ToolStripButton Then
                button = item
                If button IsNot Nothing Then
                    If button.Checked = True Then
                        Return button
                    End If
                End If
            End If
        Next
        'if no button is selected this function returns nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Turns off the base renderer's rounded strip corners so the square tab borders meet the strip
    ''' edges.
    ''' </summary>
    Public Sub New()
        MyBase.RoundedEdges = False
    End Sub
    Private Sub Control_Added(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)

    End Sub

    ''' <summary>
    ''' The setters only store the value and invalidate nothing, so a new colour shows only when the
    ''' strip next repaints.
    ''' </summary>
    Public Property StartColor() As Color
        Set(ByVal value As Color)
            m_StartColor = value
        End Set
        Get
            Return m_StartColor
        End Get
    End Property
    Public Property EndColor() As Color
        Set(ByVal value As Color)
            m_EndColor = value
        End Set
        Get
            Return m_EndColor
        End Get
    End Property

    Public Property HoverStartColor() As Color
        Set(ByVal value As Color)
            m_HoverStartColor = value
        End Set
        Get
            Return m_HoverStartColor
        End Get
    End Property
    Public Property HoverEndColor() As Color
        Set(ByVal value As Color)
            m_HoverEndColor = value
        End Set
        Get
            Return m_HoverEndColor
        End Get
    End Property

    ''' <summary>
    ''' Works in item-local coordinates, with the origin at the item's top-left, so the same shape
    ''' is drawn for every item.
    ''' </summary>
    Private Sub DrawingTopDocking(ByVal e As ToolStripItemRenderEventArgs)
        Dim Strip As ToolStrip = e.ToolStrip
        Dim Item As ToolStripItem = e.Item
        Dim rnd As System.Drawing.Rectangle = New Rectangle(Point.Empty, e.Item.Size)
        Dim g As Graphics = e.Graphics
        If Strip IsNot Nothing Then
            'get the points of the poly we are drawing
            Dim tmp As Point() = New Point(3) {}
            'UnScaled Values
            tmp(0) = New Point(0, rnd.Bottom)
            ' The x of the top-left vertex equals the item height, so the left side rises at 45
            ' degrees: a 25-pixel-tall item slants from (0,25) to (25,0).
            tmp(1) = New Point(Item.Height, rnd.Top)
            tmp(2) = New Point(rnd.Right - 1, rnd.Top)
            tmp(3) = New Point(rnd.Right - 1, rnd.Bottom)

            Dim points As Point() = tmp
            ' The polygon has five points because the slant's top vertex is split into two points
            ' 2 pixels apart, which bevels that corner; for height 25 they are (23,2) and (27,0).
            Dim b As Point() = New Point(4) {}
            b(0) = points(0)
            b(1) = New Point(points(1).X - 2, points(1).Y + 2)
            b(2) = New Point(points(1).X + 2, points(1).Y)
            b(3) = points(2)
            b(4) = points(3)

            Dim buttonPoints As Point() = b
            Dim ColorStart As Color = StartColor
            Dim ColorEnd As Color = EndColor
            Dim Hovering As Boolean = False

            If Item.Selected Then
                Hovering = True
            End If

            If TypeOf (Item) Is ToolStripDropDownButton AndAlso CType(Item, ToolStripDropDownButton).Pressed Then
                Hovering = True
            End If


            If Hovering Then
                ColorStart = HoverStartColor
                ColorEnd = HoverEndColor
            End If

            ' The brush spans the whole item rectangle in vertical mode, so the colour depends
            ' only on y, whatever the polygon's shape.
            Using brush As New Drawing2D.LinearGradientBrush(rnd, ColorStart, ColorEnd, Drawing2D.LinearGradientMode.Vertical)
                g.FillPolygon(brush, buttonPoints)
            End Using


            ' pen1 draws the dark outline, and pen2 draws a light line one pixel inside it to give
            ' an embossed edge: first the slant, then the bevel pixels, then the top edge inset 2
            ' pixels at each end, then the right edge.
            Using pen1 As New Pen(ColorTable.ButtonSelectedBorder), pen2 As New Pen(ColorTable.GripLight)
                Dim p1 As Point = points(0)
                Dim p2 As Point = points(1)
                p2.Offset(-2, 2)
                g.DrawLine(pen1, p1, p2)
                p1.Offset(1, 0)
                p2.Offset(1, 0)
                g.DrawLine(pen2, p1, p2)

                p1 = points(1)
                p1.Offset(0, 1)
                p2 = p1
                p2.X += 1
                g.DrawLine(pen1, p1, p2)
                p1.Offset(-2, 1)
                p2.Offset(-2, 1)
                g.DrawLine(pen1, p1, p2)
                p1.Offset(2, 0)
                p2.Offset(2, 0)
                g.DrawLine(pen2, p1, p2)
                p1.Offset(-2, 1)
                p2.Offset(-2, 1)
                g.DrawLine(pen2, p1, p2)

                p1 = points(1)
                p2 = points(2)
                p1.Offset(2, 0)
                p2.Offset(-2, 0)
                g.DrawLine(pen1, p1, p2)
                p1.Offset(0, 1)
                p2.Offset(0, 1)
                g.DrawLine(pen2, p1, p2)

                ' The right edge starts 2 pixels below the top, and the single pixel filled next
                ' closes the corner diagonally.
                p1 = New Point(points(2).X, points(2).Y + 2)
                p2 = points(3)
                g.DrawLine(pen1, p1, p2)

                Using lightBrush As New SolidBrush(pen1.Color)
                    g.FillRectangle(lightBrush, New Rectangle(p1.X - 1, p1.Y - 1, 1, 1))
                End Using

                ' Draws a highlight line one pixel left of the right border, with its own corner
                ' pixel, using the pressed-highlight colour.
                Using highBrush As New Pen(ColorTable.ButtonPressedHighlight)
                    p1.Offset(-1, 0)
                    p2.Offset(-1, 0)
                    g.DrawLine(highBrush, p1, p2)
                    Using lightBrush As New SolidBrush(highBrush.Color)
                        g.FillRectangle(lightBrush, New Rectangle(p1.X - 1, p1.Y - 1, 1, 1))
                    End Using
                End Using
            End Using
            'Modify the selected buttons points to that one can draw the border now
            points(0).Offset(1, 0)
            points(1).Offset(1, 0)
        Else
            ' Reached only when the event has no ToolStrip; the base renderer then paints a
            ' default background.
            MyBase.OnRenderButtonBackground(e)
        End If
    End Sub
    'Function to get the height of the economy style buttons provided the text and font of the button
    Private Function GetHeight(ByVal tab As ToolStripMenuItem, ByVal e As ToolStripItemRenderEventArgs) As Integer
        ' Height is the image height plus 10% if there is an image, plus two lines of text, plus
        ' top and bottom padding and margin, then plus 50%. Example: no image, 15-pixel text and 4
        ' pixels of padding and margin give 30 + 4 = 34, then 34 + 17 = 51.
        Dim height As Integer

        If Not tab.Image Is Nothing Then
            height += (tab.Image.Height * 1.1) 'Multiply by 110 % since there should be a little extra space
            ' Also changes the item's layout as a side effect, putting the image above the text.
            e.Item.TextImageRelation = TextImageRelation.ImageAboveText
        End If
        height += CSng(e.Graphics.MeasureString(tab.Text, tab.Font).Height * 2) 'Multiply by 2 since we want twice the lines
        height += e.Item.Padding.Top + e.Item.Margin.Top + e.Item.Padding.Bottom + e.Item.Margin.Bottom
        height += height * 50 / 100


        Return height
    End Function


    Private Sub DrawingLeftDocking(ByVal e As ToolStripItemRenderEventArgs)
        Dim strip As ToolStrip = e.ToolStrip
        Dim item As ToolStripItem = e.Item
        Dim bounds As System.Drawing.Rectangle = New Rectangle(Point.Empty, e.Item.Size)
        Dim g As Graphics = e.Graphics

        If strip IsNot Nothing Then

            Dim m_Height As Integer
            Try
                ' AutoSize is switched off so the width and height set here are not recomputed by
                ' the strip's layout.
                item.AutoSize = False
                ' Each item is stretched to one pixel less than the strip width, so items in a
                ' vertical strip line up as full-width tabs.
                item.Width = e.ToolStrip.Width - 1
                ' Only a ToolStripMenuItem is measured by GetHeight. Any other item keeps its
                ' height and uses a 20 pixel inset instead.
                Dim menuItem As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
                If menuItem Is Nothing Then
                    m_Height = bounds.Height - 20
                Else
                    ' bounds was taken before this resize, so m_Height below is based on the
                    ' item's height before GetHeight applied.
                    item.Height = GetHeight(menuItem, e)
                    ' A menu item's bevel sits 80% of the way down its old height: a 50-pixel item
                    ' gives 50 - 10 = 40.
                    m_Height = bounds.Height - bounds.Height * 20 / 100
                End If
            Catch ex As Exception
                ' Any failure while resizing falls back to the same 20-pixel inset used for other
                ' items.
                m_Height = bounds.Height - 20
            End Try

            Dim w_Bound As Integer = bounds.Width - 2
            Dim tmp As Point() = New Point(3) {}
            'UnScaled Values
            tmp(0) = New Point(0, bounds.Bottom)
            ' Example for a 100 by 50 item with m_Height 40: w_Bound is 98, so the vertices are
            ' (0,50), (97,40), (101,-2) and, because bounds starts at Point.Empty, (0,0).
            tmp(1) = New Point(w_Bound - 1, m_Height)
            tmp(2) = New Point(w_Bound + 3, bounds.Top - 2)
            tmp(3) = New Point(bounds.Top, bounds.Left)



            Dim points As Point() = tmp
            Dim b As Point() = New Point(4) {}
            b(0) = points(0)
            Dim bevel As Integer = 2
            ' The same two-point split as the top layout bevels the vertex at (w_Bound - 1,
            ' m_Height), here by 2 pixels.
            b(1) = New Point(points(1).X - bevel, points(1).Y + bevel)
            b(2) = New Point(points(1).X + bevel, points(1).Y)
            b(3) = points(2)
            b(4) = points(3)

            Dim buttonPoints As Point() = b
            Dim ColorStart As Color = StartColor
            Dim ColorEnd As Color = EndColor
            Dim Hovering As Boolean = False

            If item.Selected Then
                Hovering = True
            End If

            If TypeOf (item) Is ToolStripDropDownButton AndAlso CType(item, ToolStripDropDownButton).Pressed Then
                Hovering = True
            End If


            If Hovering Then
                ColorStart = HoverStartColor
                ColorEnd = HoverEndColor
            End If

            Using brush As New Drawing2D.LinearGradientBrush(bounds, ColorStart, ColorEnd, Drawing2D.LinearGradientMode.Vertical)
                g.FillPolygon(brush, buttonPoints)
            End Using

            Using pen1 As New Pen(ColorTable.ButtonSelectedBorder), pen2 As New Pen(ColorTable.GripLight)
                Dim p1 As Point = points(0)
                Dim p2 As Point = points(1)
                ' The offsets differ from the top layout: the slant ends 1 pixel left and 3 pixels
                ' below the vertex, and the top edge is inset 1 and 3 pixels.
                p2.Offset(-1, 3)
                g.DrawLine(pen1, p1, p2)
                p1.Offset(1, 0)
                p2.Offset(1, 0)
                g.DrawLine(pen2, p1, p2)

                p1 = points(1)
                p1.Offset(0, 1)
                p2 = p1
                p2.X += 1
                g.DrawLine(pen1, p1, p2)
                p1.Offset(-2, 1)
                p2.Offset(-2, 1)
                g.DrawLine(pen1, p1, p2)
                p1.Offset(2, 0)
                p2.Offset(2, 0)
                g.DrawLine(pen2, p1, p2)
                p1.Offset(-2, 1)
                p2.Offset(-2, 1)
                g.DrawLine(pen2, p1, p2)

                p1 = points(1)
                p2 = points(2)
                p1.Offset(1, 0)
                p2.Offset(-3, 0)
                g.DrawLine(pen1, p1, p2)
                p1.Offset(0, 1)
                p2.Offset(0, 1)
                g.DrawLine(pen2, p1, p2)

                p1 = New Point(points(2).X, points(2).Y + 2)
                p2 = points(3)
                g.DrawLine(pen1, p1, p2)

                Using lightBrush As New SolidBrush(pen1.Color)
                    g.FillRectangle(lightBrush, New Rectangle(p1.X - 1, p1.Y - 1, 1, 1))
                End Using

                Using highBrush As New Pen(ColorTable.ButtonPressedHighlight)
                    p1.Offset(-1, 0)
                    p2.Offset(-1, 0)
                    g.DrawLine(highBrush, p1, p2)
                    Using lightBrush As New SolidBrush(highBrush.Color)
                        g.FillRectangle(lightBrush, New Rectangle(p1.X - 1, p1.Y - 1, 1, 1))
                    End Using
                End Using

            End Using
            'Modify the selected buttons points to that one can draw the border now
            points(0).Offset(1, 0)
            points(1).Offset(1, 0)
        Else
            MyBase.OnRenderButtonBackground(e)
        End If
    End Sub

    ''' <summary>
    ''' If there is no item, the base renderer paints it. Otherwise only DockStyle.Top uses the top
    ''' layout; every other dock value, None included, uses the left layout.
    ''' </summary>
    Protected Overrides Sub OnRenderButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        Dim Strip As ToolStrip = e.ToolStrip
        Dim Item = e.Item
        If Item Is Nothing Then
            Item = TryCast(e.Item, ToolStripMenuItem)
        End If
        'if the Item still returned nothing then this is no ToolStrip button move along
        If Item Is Nothing Then
            MyBase.OnRenderButtonBackground(e)
            Exit Sub
        End If

        ' Strip is used without a null check here, so this routing assumes the event carries a
        ' ToolStrip.
        If Strip.Dock = DockStyle.Top Then
            DrawingTopDocking(e)
        Else
            DrawingLeftDocking(e)
        End If

    End Sub

    ''' <summary>
    ''' Drop-down buttons follow the same routing, so they share the tab shape and hover colours
    ''' with plain buttons.
    ''' </summary>
    Protected Overrides Sub OnRenderDropDownButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        Dim Strip As ToolStrip = e.ToolStrip
        Dim Item = e.Item
        If Item Is Nothing Then
            Item = TryCast(e.Item, ToolStripMenuItem)
        End If
        'if the Item still returned nothing then this is no ToolStrip button move along
        If Item Is Nothing Then
            MyBase.OnRenderButtonBackground(e)
            Exit Sub
        End If

        If Strip.Dock = DockStyle.Top Then
            DrawingTopDocking(e)
        Else
            DrawingLeftDocking(e)
        End If

    End Sub
    ''' <summary>
    ''' Draws a dark line with a light line one pixel below it along the strip's bottom.
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
        Dim Strip As ToolStrip = e.ToolStrip
        Using pen1 As New Pen(ColorTable.ButtonSelectedBorder), pen2 As New Pen(ColorTable.GripLight)
            If Strip IsNot Nothing Then
                'Draw the Himelights
                If GetSelected(e) IsNot Nothing Then
                    ' With a checked button, both lines stop at its left edge and restart one
                    ' pixel inside its right edge. The gap under the button makes it look like an
                    ' open tab joined to the area below.
                    Dim p1 As Point = New Point(0, GetSelected(e).Bounds.Bottom)
                    Dim p2 As Point = New Point(GetSelected(e).Bounds.Left, GetSelected(e).Bounds.Bottom)
                    'Place the border of the Button
                    Dim p3 = New Point(GetSelected(e).Bounds.Right - 1, GetSelected(e).Bounds.Bottom)
                    Dim p4 = New Point(Strip.ClientRectangle.Right, GetSelected(e).Bounds.Bottom)
                    e.Graphics.DrawLine(pen1, p1, p2)
                    e.Graphics.DrawLine(pen1, p3, p4)
                    p2.Offset(0, 1)
                    p1.Offset(0, 1)

                    p3.Offset(0, 1)
                    p4.Offset(0, 1)
                    e.Graphics.DrawLine(pen2, p1, p2)
                    e.Graphics.DrawLine(pen2, p3, p4)
                Else
                    ' Without a checked button, both lines run the full strip width at the display
                    ' rectangle's bottom and one pixel under it.
                    e.Graphics.DrawLine(pen1, New Point(0, e.ToolStrip.DisplayRectangle.Bottom), New Point(e.ToolStrip.Width, e.ToolStrip.DisplayRectangle.Bottom))
                    e.Graphics.DrawLine(pen2, New Point(0, e.ToolStrip.DisplayRectangle.Bottom + 1), New Point(e.ToolStrip.Width, e.ToolStrip.DisplayRectangle.Bottom + 1))
                End If
            End If
        End Using
    End Sub

End Class
