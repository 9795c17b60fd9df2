Imports Xunit
Imports PolyMonControls

''' <summary>
''' Each test gets a new instance of this class and a new form and button, because xUnit builds the
''' class once per test and calls Dispose after it.
''' </summary>
Public Class DesignSurfaceTests
    Implements IDisposable

    ''' <summary>
    ''' A 500 by 400 client area is the surface that the move glyph must stay inside when a drag is
    ''' checked.
    ''' </summary>
    Private ReadOnly surface As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Point(50, 50), .ClientSize = New Size(500, 400)}
    ''' <summary>
    ''' Every expected glyph and handle rectangle below is worked out from these bounds, (100, 100)
    ''' with size 80 by 30.
    ''' </summary>
    Private ReadOnly target As New Button With {.Name = "target", .Location = New Point(100, 100), .Size = New Size(80, 30)}

    ''' <summary>
    ''' The form is shown, and its queued messages are handled, before any test binds a glyph or
    ''' handles to it.
    ''' </summary>
    Public Sub New()
        surface.Controls.Add(target)
        surface.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Disposing the form also disposes its child controls, and these include the glyphs and
    ''' handles that were added to it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        surface.Dispose()
    End Sub

    ''' <summary>
    ''' Presses the left button at (5, 5) in the glyph, moves the pointer by offset and lets the
    ''' glyph see the move, as a user's drag does.
    ''' </summary>
    Private Function DragGlyph(ByVal mover As MoveControl, ByVal offset As Size) As Panel
        ' The glyph is looked up by its field name, so renaming that field breaks every drag test.
        Dim glyph As Panel = DirectCast(PrivateField(mover, "_CtlPanel"), Panel)
        Dim start As Point = glyph.PointToScreen(New Point(5, 5))
        ' The screen cursor is placed at the press point, and later at the moved point, so that it
        ' agrees with the points given in the mouse events.
        Cursor.Position = start
        Raise(glyph, "OnMouseDown", LeftButton(New Point(5, 5)))
        Cursor.Position = start + offset
        ' The move point is in the glyph's coordinates from before the move, that is the press
        ' point (5, 5) plus the offset.
        Raise(glyph, "OnMouseMove", LeftButton(New Point(5, 5) + offset))
        Return glyph
    End Function

    <Fact>
    Public Sub MoveGlyphDragMovesTheControl()
        Dim mover As New MoveControl(surface) With {.BoundControl = target}
        ' The glyph is 15 by 15, sits 5 pixels right of the control's left edge (100 + 5 = 105)
        ' and is level with its top.
        Assert.Equal(New Rectangle(105, 100, 15, 15), DirectCast(PrivateField(mover, "_CtlPanel"), Panel).Bounds)

        Dim glyph As Panel = DragGlyph(mover, New Size(40, 60))
        ' A drag of (40, 60) moves the button from (100, 100) to (140, 160), and the glyph keeps
        ' its 5 pixel offset at (145, 160).
        Assert.Equal(New Point(140, 160), target.Location)
        Assert.Equal(New Point(145, 160), glyph.Location)
        Raise(glyph, "OnMouseUp", LeftButton(New Point(5, 5)))
        Assert.Same(surface, target.Parent)
    End Sub

    <Fact>
    Public Sub MoveGlyphDragSnapsToNamedControlsAndKeepsTheGlyphOnTheSurface()
        ' The label's left edge is at 300. A drag of 198 would put the button at 298, which is 2
        ' pixels short, and the control snaps to 300 instead.
        surface.Controls.Add(New Label With {.Name = "anchor", .Location = New Point(300, 40), .Size = New Size(50, 20)})
        Dim mover As New MoveControl(surface) With {.BoundControl = target}
        Dim glyph As Panel = DragGlyph(mover, New Size(198, 0))
        Assert.Equal(New Point(300, 100), target.Location)
        Raise(glyph, "OnMouseUp", LeftButton(New Point(5, 5)))

        ' The glyph would end 10 pixels left of the surface, so the move is refused.
        DragGlyph(mover, New Size(-330, 0))
        Assert.Equal(New Point(300, 100), target.Location)
    End Sub

    <Fact>
    Public Sub MoveGlyphDropPutsTheControlIntoTheContainerUnderTheCursor()
        ' The drag of (170, 120) puts the button at (270, 220) on the form. The cursor ends at
        ' (280, 225), inside this drop-enabled panel, and the button's location in panel
        ' coordinates becomes (20, 20).
        Dim box As New Panel With {.Name = "box", .AllowDrop = True, .Location = New Point(250, 200), .Size = New Size(200, 150)}
        surface.Controls.Add(box)
        ' A non-default anchor lets the test see it cleared to None during the drag and put back
        ' after the drop.
        target.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Dim mover As New MoveControl(surface) With {.BoundControl = target}
        Dim glyph As Panel = DragGlyph(mover, New Size(170, 120))
        Assert.Equal(AnchorStyles.None, target.Anchor)
        Raise(glyph, "OnMouseUp", LeftButton(New Point(5, 5)))
        Assert.Same(box, target.Parent)
        Assert.Equal(New Point(20, 20), target.Location)
        Assert.Equal(AnchorStyles.Top Or AnchorStyles.Right, target.Anchor)
        ' The glyph stays in front, so the control can be dragged again.
        Assert.Equal(0, surface.Controls.GetChildIndex(glyph))
        ' A right click on the glyph starts no drag, so its mouse-up leaves the control where it is.
        Raise(glyph, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Assert.Same(box, target.Parent)
        Assert.Equal(New Point(20, 20), target.Location)
    End Sub

    ''' <summary>
    ''' Presses the left button at (3, 3) in the handle and moves the pointer by offset while the
    ''' handle has the mouse, as a user's drag does.
    ''' </summary>
    Private Sub DragHandle(ByVal sizer As SizeControl, ByVal handle As String, ByVal offset As Size)
        ' The handle is found by its field name. Press, move and release all use the handle's own
        ' coordinates, so unlike the glyph drag this never sets the cursor.
        Dim box As Label = DirectCast(PrivateField(sizer, handle), Label)
        Raise(box, "OnMouseDown", LeftButton(New Point(3, 3)))
        Raise(box, "OnMouseMove", LeftButton(New Point(3, 3) + offset))
        Raise(box, "OnMouseUp", LeftButton(New Point(3, 3) + offset))
    End Sub

    <Fact>
    Public Sub SizeControlShowsTheHandlesThatTheDockAllows()
        Dim before As Integer = surface.Controls.Count
        Dim sizer As New SizeControl(surface) With {.BoundControl = target}
        ' The eight sizing handles are added to the surface's own controls.
        Assert.Equal(before + 8, surface.Controls.Count)
        ' Each handle is 7 by 7 and centred on a corner or edge midpoint. Top left is (100 - 3,
        ' 100 - 3); middle right is (180 - 3, 115 - 3); bottom centre is (140 - 3, 130 - 3).
        Assert.Equal(New Rectangle(97, 97, 7, 7), DirectCast(PrivateField(sizer, "_TopLeftBox"), Label).Bounds)
        Assert.Equal(New Rectangle(177, 112, 7, 7), DirectCast(PrivateField(sizer, "_MiddleRightBox"), Label).Bounds)
        Assert.Equal(New Rectangle(137, 127, 7, 7), DirectCast(PrivateField(sizer, "_BottomCenterBox"), Label).Bounds)

        ' The control is unbound, docked to the top and bound again. Only one handle stays on the
        ' surface then, the bottom centre one.
        sizer.BoundControl = Nothing
        target.Dock = DockStyle.Top
        sizer.BoundControl = target
        Assert.Equal(before + 1, surface.Controls.Count)
        Assert.Same(surface, DirectCast(PrivateField(sizer, "_BottomCenterBox"), Label).Parent)
    End Sub

    <Fact>
    Public Sub SizeControlHandleDragResizesAndKeepsTheOppositeEdge()
        Dim sizer As New SizeControl(surface) With {.BoundControl = target}
        ' Bottom right by (20, 10) turns 80 by 30 into 100 by 40, and the location stays put. The
        ' handle follows to (200 - 3, 140 - 3).
        DragHandle(sizer, "_BottomRightBox", New Size(20, 10))
        Assert.Equal(New Rectangle(100, 100, 100, 40), target.Bounds)
        Assert.Equal(New Rectangle(197, 137, 7, 7), DirectCast(PrivateField(sizer, "_BottomRightBox"), Label).Bounds)

        ' Top left by (-10, -20) moves the location to (90, 80) and grows the size by the same
        ' amounts, so the bottom right corner stays at (200, 140).
        DragHandle(sizer, "_TopLeftBox", New Size(-10, -20))
        Assert.Equal(New Rectangle(90, 80, 110, 60), target.Bounds)
    End Sub

    <Fact>
    Public Sub SizeControlHandleDragSnapsToNamedControls()
        ' The label's left edge is at 203. A drag of 21 would end the right edge at 201, and it
        ' snaps to 203, which gives a width of 103.
        surface.Controls.Add(New Label With {.Name = "edge", .Location = New Point(203, 20), .Size = New Size(40, 20)})
        Dim sizer As New SizeControl(surface) With {.BoundControl = target}
        DragHandle(sizer, "_MiddleRightBox", New Size(21, 0))
        Assert.Equal(New Rectangle(100, 100, 103, 30), target.Bounds)
    End Sub
End Class
