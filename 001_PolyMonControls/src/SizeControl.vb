Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Partial Public Class SizeControl

#Region " Types "
    ''' <summary>
    ''' Snapshot of one snap target: its screen position and size at the moment the list was built.
    ''' It does not follow the control if that control moves later.
    ''' </summary>
    Private Class SnapControl
        Private _Ctl As Control
        Private _ScreenLoc As Point
        Private _Size As Size

        Public Sub New(ByVal Ctl As Control, ByVal ScreenLoc As Point, ByVal Size As Size)
            _Ctl = Ctl
            _ScreenLoc = ScreenLoc
            _Size = Size
        End Sub

        Public ReadOnly Property Control() As Control
            Get
                Return _Ctl
            End Get
        End Property
        Public ReadOnly Property ScreenLoc() As Point
            Get
                Return _ScreenLoc
            End Get
        End Property
        Public ReadOnly Property Size() As Size
            Get
                Return _Size
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Values 0 to 7 follow the order in which New adds the boxes to _SizingGlyphs; keep the two in
    ''' the same order. None is -1, so it falls outside that range.
    ''' </summary>
    Private Enum ResizeGlyph
        None = -1
        TopLeft = 0
        MiddleLeft = 1
        BottomLeft = 2
        TopCenter = 3
        BottomCenter = 4
        TopRight = 5
        MiddleRight = 6
        BottomRight = 7
    End Enum

    Private Enum MovingEdge
        None = 0
        LeftEdge = 1
        RightEdge = 2
        TopEdge = 3
        BottomEdge = 4
    End Enum

    ''' <summary>
    ''' The first word is the edge of the box being placed and the second is the edge of the other
    ''' control. For example, LeftRight compares our left edge with its right edge.
    ''' </summary>
    Private Enum ClosestPointsX
        LeftLeft = 0
        LeftRight = 1
        RightLeft = 2
        RightRight = 3
    End Enum

    ''' <summary>
    ''' Same naming as ClosestPointsX on the vertical axis: our edge first, then the other control's
    ''' edge.
    ''' </summary>
    Private Enum ClosestPointsY
        TopTop = 0
        TopBottom = 1
        BottomTop = 2
        BottomBottom = 3
    End Enum
#End Region


    Private _BoundControl As Control
    Private _DesignSurface As Control
    ''' <summary>
    ''' Read when a control is bound; it decides which handles are shown.
    ''' </summary>
    Private _BoundControlDockStyle As DockStyle
    ''' <summary>
    ''' Holds all eight boxes in ResizeGlyph order for wiring events. Which of them are on the
    ''' surface depends on the Dock style.
    ''' </summary>
    Private _SizingGlyphs As New List(Of Label)
    'Our outter frame collision detection box
    Private _OuterFrameRect As Rectangle
    'Our corner collision detection boxes
    Private _TopLeftRect, _MiddleLeftRect, _BottomLeftRect As Rectangle
    Private _TopCenterRect, _BottomCenterRect As Rectangle
    Private _TopRightRect, _MiddleRightRect, _BottomRightRect As Rectangle
    'The corner resize boxes
    Private _TopLeftBox As New Label
    Private _MiddleLeftBox As New Label
    Private _BottomLeftBox As New Label
    Private _TopCenterBox As New Label
    Private _BottomCenterBox As New Label
    Private _TopRightBox As New Label
    Private _MiddleRightBox As New Label
    Private _BottomRightBox As New Label
    Private _SizingGlyphsSize As Integer = 7
    ''' <summary>
    ''' True from a left-button press on a handle until any button is released. MouseMove does
    ''' nothing while this is False.
    ''' </summary>
    Private _IsResizing As Boolean = False
    Private _ResizeStartMouseLocation As New Point
    Private _ResizeStartCtlLocation As New Point
    Private _ResizeStartCtlSize As New Size
    ''' <summary>
    ''' Set when the pointer enters a handle and reset to None when it leaves.
    ''' </summary>
    Private _CurrSizeGlyph As ResizeGlyph = ResizeGlyph.None
    Private _DesignerControls As List(Of SnapControl)
    ''' <summary>
    ''' Distances strictly below this value snap, so the default 4 snaps at 1 to 3 pixels during a
    ''' handle drag.
    ''' </summary>
    Private _ProximitySnap As Integer = 4

    ''' <summary>
    ''' Handlers are attached once to all eight boxes, whether or not a box is ever on the surface,
    ''' and sender tells the handlers which box fired. The boxes stay off the surface until a
    ''' control is bound.
    ''' </summary>
    Public Sub New(ByVal DesignSurface As Control)
        Me._SizingGlyphs.Add(Me._TopLeftBox)
        Me._SizingGlyphs.Add(Me._MiddleLeftBox)
        Me._SizingGlyphs.Add(Me._BottomLeftBox)
        Me._SizingGlyphs.Add(Me._TopCenterBox)
        Me._SizingGlyphs.Add(Me._BottomCenterBox)
        Me._SizingGlyphs.Add(Me._TopRightBox)
        Me._SizingGlyphs.Add(Me._MiddleRightBox)
        Me._SizingGlyphs.Add(Me._BottomRightBox)

        'Hooking up our mouse related events for each of our squares.
        For Each glyphBox As Label In Me._SizingGlyphs
            AddHandler glyphBox.MouseEnter, AddressOf MouseEnter_SizeGlyph
            AddHandler glyphBox.MouseLeave, AddressOf MouseLeave_SizeGlyph
            AddHandler glyphBox.MouseDown, AddressOf MouseDown_SizeGlyph
            AddHandler glyphBox.MouseUp, AddressOf MouseUp_SizeGlyph
            AddHandler glyphBox.MouseMove, AddressOf MouseMove_SizeGlyph
        Next
        Me._DesignSurface = DesignSurface
    End Sub

#Region " Properties "
    ReadOnly Property DesignSurface() As Control
        Get
            Return Me._DesignSurface
        End Get
    End Property

    ''' <summary>
    ''' Setting Nothing takes the glyphs off the surface and unhooks the control's events. Setting a
    ''' control rebuilds the glyph set from the Dock style, hooks LocationChanged and SizeChanged,
    ''' and brings the control to the front before the first draw.
    ''' </summary>
    Public Property BoundControl() As Control
        Get
            Return Me._BoundControl
        End Get
        Set(ByVal Value As Control)
            If Value Is Nothing Then
                'Remove controls from the surface
                Me.RemoveGlyphsFromSurface()
                If Not (Me._BoundControl Is Nothing) Then
                    'Removing events that we were using on the bound control.
                    RemoveHandler Me._BoundControl.LocationChanged, AddressOf Me.ControlLocationChanged
                    RemoveHandler Me._BoundControl.SizeChanged, AddressOf Me.ControlSizeChanged
                End If
                Me._BoundControl = Nothing
            Else
                ' The Dock style must be stored before AddGlyphsToSurface, which picks the boxes
                ' from it.
                If (Me._BoundControl Is Nothing) Then
                    'We need to add our controls to the surface
                    Me._BoundControlDockStyle = Value.Dock
                    Me.AddGlyphsToSurface()
                    'Now the initial calculations
                    AddHandler Value.LocationChanged, AddressOf Me.ControlLocationChanged
                    AddHandler Value.SizeChanged, AddressOf Me.ControlSizeChanged
                ElseIf (Me._BoundControl IsNot Value) Then
                    'Removing events that we were using on the bound control.
                    RemoveHandler Me._BoundControl.LocationChanged, AddressOf Me.ControlLocationChanged
                    RemoveHandler Me._BoundControl.SizeChanged, AddressOf Me.ControlSizeChanged
                    Me._BoundControlDockStyle = Value.Dock
                    Me.AddGlyphsToSurface()
                    'Now the initial calculations
                    AddHandler Value.LocationChanged, AddressOf Me.ControlLocationChanged
                    AddHandler Value.SizeChanged, AddressOf Me.ControlSizeChanged
                Else
                    'This should represent the same value from before. We just are doing a refresh.
                    'Removing events that we were using on the bound control.
                    RemoveHandler Me._BoundControl.LocationChanged, AddressOf Me.ControlLocationChanged
                    ' Rebinding the same control removes the handlers before adding them again, so
                    ' each event stays hooked once. The Dock style stored at the earlier bind is
                    ' kept.
                    RemoveHandler Me._BoundControl.SizeChanged, AddressOf Me.ControlSizeChanged
                    Me.AddGlyphsToSurface()
                    'Now the initial calculations
                    AddHandler Value.LocationChanged, AddressOf Me.ControlLocationChanged
                    AddHandler Value.SizeChanged, AddressOf Me.ControlSizeChanged
                End If
                Me._BoundControl = Value
                ' The control comes to the front first, so the glyph boxes brought to the front
                ' during the draw end up above it.
                Value.BringToFront()
                Me.DrawLayoutGlyphs(False, Nothing, Nothing, False, Nothing, Nothing)
            End If

        End Set
    End Property

    ''' <summary>
    ''' A new value takes effect on the next mouse move, and nothing is redrawn. A value of 1 or
    ''' less turns off snapping for handle drags, since those need a distance above 0 and below this
    ''' value.
    ''' </summary>
    Public Property ProximitySnapSize() As Integer
        Get
            Return Me._ProximitySnap
        End Get
        Set(ByVal value As Integer)
            Me._ProximitySnap = value
        End Set
    End Property

    ''' <summary>
    ''' Redraws at once so the boxes show the new size. With no control bound, the glyphs are just
    ''' removed.
    ''' </summary>
    Public Property SizingGlyphsSize() As Integer
        Get
            Return Me._SizingGlyphsSize
        End Get
        Set(ByVal Value As Integer)
            Me._SizingGlyphsSize = Value
            Me.DrawLayoutGlyphs(False, Nothing, Nothing, False, Nothing, Nothing)
        End Set
    End Property
#End Region

#Region " Methods "
    ''' <summary>
    ''' Clears every box first, so a change of Dock style never leaves boxes from the previous style
    ''' behind. A docked control gets only the box on its free edge, and Fill gets none.
    ''' </summary>
    Private Sub AddGlyphsToSurface()
        Me.RemoveGlyphsFromSurface()
        Select Case Me._BoundControlDockStyle
            Case DockStyle.Bottom
                'Add only the top rectangles or else it looks weird
                If Not Me._DesignSurface.Controls.Contains(Me._TopCenterBox) Then
                    Me._DesignSurface.Controls.Add(Me._TopCenterBox)
                End If
            Case DockStyle.Fill
                Return
            Case DockStyle.Left
                'Add only the right rectangles or else it looks weird
                If Not Me._DesignSurface.Controls.Contains(Me._MiddleRightBox) Then
                    Me._DesignSurface.Controls.Add(Me._MiddleRightBox)
                End If
            Case DockStyle.Right
                If Not Me._DesignSurface.Controls.Contains(Me._MiddleLeftBox) Then
                    Me._DesignSurface.Controls.Add(Me._MiddleLeftBox)
                End If
            Case DockStyle.Top
                'Add only the bottom rectangles or else it looks weird
                If Not Me._DesignSurface.Controls.Contains(Me._BottomCenterBox) Then
                    Me._DesignSurface.Controls.Add(Me._BottomCenterBox)
                End If
            Case Else
                If Not Me._DesignSurface.Controls.Contains(Me._TopLeftBox) Then
                    Me._DesignSurface.Controls.Add(Me._TopLeftBox)
                End If
                If Not Me._DesignSurface.Controls.Contains(Me._MiddleLeftBox) Then
                    Me._DesignSurface.Controls.Add(Me._MiddleLeftBox)
                End If
                If Not Me._DesignSurface.Controls.Contains(Me._BottomLeftBox) Then
                    Me._DesignSurface.Controls.Add(Me._BottomLeftBox)
                End If
                If Not Me._DesignSurface.Controls.Contains(Me._TopCenterBox) Then
                    Me._DesignSurface.Controls.Add(Me._TopCenterBox)
                End If
                If Not Me._DesignSurface.Controls.Contains(Me._BottomCenterBox) Then
                    Me._DesignSurface.Controls.Add(Me._BottomCenterBox)
                End If
                If Not Me._DesignSurface.Controls.Contains(Me._TopRightBox) Then
                    Me._DesignSurface.Controls.Add(Me._TopRightBox)
                End If
                If Not Me._DesignSurface.Controls.Contains(Me._MiddleRightBox) Then
                    Me._DesignSurface.Controls.Add(Me._MiddleRightBox)
                End If
                If Not Me._DesignSurface.Controls.Contains(Me._BottomRightBox) Then
                    Me._DesignSurface.Controls.Add(Me._BottomRightBox)
                End If
        End Select
    End Sub

    Private Sub RemoveGlyphsFromSurface()
        If Me._DesignSurface.Controls.Contains(Me._TopLeftBox) Then
            Me._DesignSurface.Controls.Remove(Me._TopLeftBox)
        End If
        If Me._DesignSurface.Controls.Contains(Me._MiddleLeftBox) Then
            Me._DesignSurface.Controls.Remove(Me._MiddleLeftBox)
        End If
        If Me._DesignSurface.Controls.Contains(Me._BottomLeftBox) Then
            Me._DesignSurface.Controls.Remove(Me._BottomLeftBox)
        End If
        If Me._DesignSurface.Controls.Contains(Me._TopCenterBox) Then
            Me._DesignSurface.Controls.Remove(Me._TopCenterBox)
        End If
        If Me._DesignSurface.Controls.Contains(Me._BottomCenterBox) Then
            Me._DesignSurface.Controls.Remove(Me._BottomCenterBox)
        End If
        If Me._DesignSurface.Controls.Contains(Me._TopRightBox) Then
            Me._DesignSurface.Controls.Remove(Me._TopRightBox)
        End If
        If Me._DesignSurface.Controls.Contains(Me._MiddleRightBox) Then
            Me._DesignSurface.Controls.Remove(Me._MiddleRightBox)
        End If
        If Me._DesignSurface.Controls.Contains(Me._BottomRightBox) Then
            Me._DesignSurface.Controls.Remove(Me._BottomRightBox)
        End If
    End Sub

    Private Sub BringGlyphsToFront()
        If Me._DesignSurface.Controls.Contains(Me._TopLeftBox) Then
            Me._TopLeftBox.BringToFront()
        End If
        If Me._DesignSurface.Controls.Contains(Me._MiddleLeftBox) Then
            Me._MiddleLeftBox.BringToFront()
        End If
        If Me._DesignSurface.Controls.Contains(Me._BottomLeftBox) Then
            Me._BottomLeftBox.BringToFront()
        End If
        If Me._DesignSurface.Controls.Contains(Me._TopCenterBox) Then
            Me._TopCenterBox.BringToFront()
        End If
        If Me._DesignSurface.Controls.Contains(Me._BottomCenterBox) Then
            Me._BottomCenterBox.BringToFront()
        End If
        If Me._DesignSurface.Controls.Contains(Me._TopRightBox) Then
            Me._TopRightBox.BringToFront()
        End If
        If Me._DesignSurface.Controls.Contains(Me._MiddleRightBox) Then
            Me._MiddleRightBox.BringToFront()
        End If
        If Me._DesignSurface.Controls.Contains(Me._BottomRightBox) Then
            Me._BottomRightBox.BringToFront()
        End If
    End Sub

    Private Sub DrawLayoutGlyphs(ByVal DrawVSnapLine As Boolean, ByVal VSnapLineStart As Point, ByVal VSnapLineEnd As Point, _
    ByVal DrawHSnapLine As Boolean, ByVal HSnapLineStart As Point, ByVal HSnapLineEnd As Point)
        ' With no bound control, the boxes are only removed and nothing is placed.
        If Me._BoundControl Is Nothing Then
            Me.RemoveGlyphsFromSurface()
            Return
        End If

        ' The handle rectangles are recalculated from the bound control before any box is placed.
        ' All eight boxes are placed, including ones left off the surface for the current Dock
        ' style.
        Me.CalculateAllBounds()
        ' BringToFront on each box keeps the handles above the bound control.
        With Me._TopLeftBox
            .BackColor = Color.White
            .AutoSize = False
            .BorderStyle = BorderStyle.FixedSingle
            .Location = Me._TopLeftRect.Location
            .Size = Me._TopLeftRect.Size
            .BringToFront()
        End With 'Me._TopLeftBox

        With Me._MiddleLeftBox
            .BackColor = Color.White
            .AutoSize = False
            .BorderStyle = BorderStyle.FixedSingle
            .Location = Me._MiddleLeftRect.Location
            .Size = Me._MiddleLeftRect.Size
            .BringToFront()
        End With 'Me._MiddleLeftBox

        With Me._BottomLeftBox
            .BackColor = Color.White
            .AutoSize = False
            .BorderStyle = BorderStyle.FixedSingle
            .Location = Me._BottomLeftRect.Location
            .Size = Me._BottomLeftRect.Size
            .BringToFront()
        End With 'Me._BottomLeftBox

        With Me._TopCenterBox
            .BackColor = Color.White
            .AutoSize = False
            .BorderStyle = BorderStyle.FixedSingle
            .Location = Me._TopCenterRect.Location
            .Size = Me._TopCenterRect.Size
            .BringToFront()
        End With 'Me._TopCenterBox

        With Me._BottomCenterBox
            .BackColor = Color.White
            .AutoSize = False
            .BorderStyle = BorderStyle.FixedSingle
            .Location = Me._BottomCenterRect.Location
            .Size = Me._BottomCenterRect.Size
            .BringToFront()
        End With 'Me._BottomCenterBox

        With Me._TopRightBox
            .BackColor = Color.White
            .AutoSize = False
            .BorderStyle = BorderStyle.FixedSingle
            .Location = Me._TopRightRect.Location
            .Size = Me._TopRightRect.Size
            .BringToFront()
        End With 'Me._TopRightBox

        With Me._MiddleRightBox
            .BackColor = Color.White
            .AutoSize = False
            .BorderStyle = BorderStyle.FixedSingle
            .Location = Me._MiddleRightRect.Location
            .Size = Me._MiddleRightRect.Size
            .BringToFront()
        End With 'Me._MiddleRightBox

        With Me._BottomRightBox
            .BackColor = Color.White
            .AutoSize = False
            .BorderStyle = BorderStyle.FixedSingle
            .Location = Me._BottomRightRect.Location
            .Size = Me._BottomRightRect.Size
            .BringToFront()
        End With 'Me._BottomRightBox
        Me._BoundControl.Refresh()
    End Sub

    ''' <summary>
    ''' Centres the eight handle rectangles on the corners and edge midpoints of the bound control, in
    ''' design surface client coordinates.
    ''' </summary>
    Private Sub CalculateAllBounds()
        Dim CtlLoc As Point = Me._DesignSurface.PointToClient(Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location))
        Dim GlyphSize As New Size(Me._SizingGlyphsSize, Me._SizingGlyphsSize)
        Dim LeftX As Integer = CtlLoc.X - Me._SizingGlyphsSize \ 2
        Dim CenterX As Integer = LeftX + Me._BoundControl.Width \ 2
        Dim RightX As Integer = LeftX + Me._BoundControl.Width
        Dim TopY As Integer = CtlLoc.Y - Me._SizingGlyphsSize \ 2
        Dim MiddleY As Integer = TopY + Me._BoundControl.Height \ 2
        Dim BottomY As Integer = TopY + Me._BoundControl.Height
        Me._TopLeftRect = New Rectangle(New Point(LeftX, TopY), GlyphSize)
        Me._MiddleLeftRect = New Rectangle(New Point(LeftX, MiddleY), GlyphSize)
        Me._BottomLeftRect = New Rectangle(New Point(LeftX, BottomY), GlyphSize)
        Me._TopCenterRect = New Rectangle(New Point(CenterX, TopY), GlyphSize)
        Me._BottomCenterRect = New Rectangle(New Point(CenterX, BottomY), GlyphSize)
        Me._TopRightRect = New Rectangle(New Point(RightX, TopY), GlyphSize)
        Me._MiddleRightRect = New Rectangle(New Point(RightX, MiddleY), GlyphSize)
        Me._BottomRightRect = New Rectangle(New Point(RightX, BottomY), GlyphSize)
    End Sub

    ''' <summary>
    ''' Rebuilds the snap list from the design surface at the start of every resize, so the targets
    ''' reflect the layout at that moment. _DesignerControls stays Nothing until the first resize
    ''' starts.
    ''' </summary>
    Private Sub FindDesignerControls()
        'Clean up our objects
        Dim Temp As SnapControl
        If Not Me._DesignerControls Is Nothing Then
            For Each Temp In Me._DesignerControls
                Temp = Nothing
            Next Temp
            Me._DesignerControls.Clear()
        End If
        'Starting at the root, go down the chain and add controls to the list
        Me._DesignerControls = Me.FindChildControls(Me._DesignSurface)
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, so a control comes before its children in the list. The
    ''' bound control is skipped together with everything inside it, so it never snaps to itself or
    ''' to its own children. Controls with no Name are skipped with their children too, and the
    ''' glyph labels are created without a Name. Each position is turned into screen coordinates
    ''' through the control's own parent, so controls at any depth compare in one frame.
    ''' </summary>
    Private Function FindChildControls(ByVal RootControl As Control) As List(Of SnapControl)
        Dim tempReturn As New List(Of SnapControl)

        For Each childCtl As Control In RootControl.Controls
            If (Not childCtl Is Me._BoundControl) And (Not String.IsNullOrEmpty(childCtl.Name)) Then
                tempReturn.Add(New SnapControl(childCtl, childCtl.Parent.PointToScreen(childCtl.Location), childCtl.Size))
                tempReturn.AddRange(Me.FindChildControls(childCtl))
            End If
        Next childCtl
        Return tempReturn
    End Function

    Private Function ProximitySnapEdges(ByRef SizeBox As Control, ByVal Controls As List(Of SnapControl), _
    ByRef VSnapLine As Boolean, ByRef VSnapLineStart As Point, ByRef VSnapLineEnd As Point, _
    ByRef HSnapLine As Boolean, ByRef HSnapLineStart As Point, ByRef HSnapLineEnd As Point) As Point
        VSnapLine = False
        HSnapLine = False

        Dim VMovingEdge As MovingEdge
        Dim CurrControlEdge As MovingEdge
        Dim LeftBound As Integer
        Dim RightBound As Integer
        Dim TopBound As Integer
        Dim HBoundLineY As Integer
        Dim HMovingEdge As MovingEdge
        Dim CurrScreenEdge As SnapControl

        Dim TempPoints As Point = Me._DesignSurface.PointToScreen(Me._BoundControl.Location)
        LeftBound = TempPoints.X
        RightBound = LeftBound + Me._BoundControl.Size.Width
        TempPoints = Me._DesignSurface.PointToScreen(Me._BoundControl.Location)
        TopBound = TempPoints.Y
        HBoundLineY = TopBound + Me._BoundControl.Height

        VMovingEdge = MovingEdge.None
        HMovingEdge = MovingEdge.None
        ' Maps the pressed handle to the edges it moves. The centre handles move only one axis, so
        ' the other axis stays None.
        If SizeBox Is Me._TopLeftBox Then
            VMovingEdge = MovingEdge.LeftEdge
            HMovingEdge = MovingEdge.TopEdge
        ElseIf SizeBox Is Me._MiddleLeftBox Then
            VMovingEdge = MovingEdge.LeftEdge
            HMovingEdge = MovingEdge.None
        ElseIf SizeBox Is Me._BottomLeftBox Then
            VMovingEdge = MovingEdge.LeftEdge
            HMovingEdge = MovingEdge.BottomEdge
        ElseIf SizeBox Is Me._BottomCenterBox Then
            VMovingEdge = MovingEdge.None
            HMovingEdge = MovingEdge.BottomEdge
        ElseIf SizeBox Is Me._BottomRightBox Then
            VMovingEdge = MovingEdge.RightEdge
            HMovingEdge = MovingEdge.BottomEdge
        ElseIf SizeBox Is Me._MiddleRightBox Then
            VMovingEdge = MovingEdge.RightEdge
            HMovingEdge = MovingEdge.None
        ElseIf SizeBox Is Me._TopRightBox Then
            VMovingEdge = MovingEdge.RightEdge
            HMovingEdge = MovingEdge.TopEdge
        ElseIf SizeBox Is Me._TopCenterBox Then
            VMovingEdge = MovingEdge.None
            HMovingEdge = MovingEdge.TopEdge
        End If

        Dim TempVRect As SnapControl = Nothing
        CurrControlEdge = MovingEdge.None
        Dim TempHRect As SnapControl = Nothing
        Dim FoundHRect As MovingEdge = MovingEdge.None
        For Each CurrScreenEdge In Controls
            Select Case VMovingEdge
                Case Is = MovingEdge.LeftEdge

                Case Is = MovingEdge.RightEdge

            End Select
            Select Case HMovingEdge
                Case Is = MovingEdge.TopEdge

                Case Is = MovingEdge.BottomEdge

            End Select


        Next CurrScreenEdge
        Dim NewVControl As SnapControl = Nothing
        Dim OldVControl As SnapControl = Nothing
        Dim SmallestV As Integer = Int32.MaxValue

        Dim LeftRight As Integer = 0
        Dim RightRight As Integer = 0

        'Things we need to check for:
        'Directions:
        'Primarily, we need to snap to the same directional edge based on moving sign.
        'Right is the only one that this is false for.

        'Edges:
        'Whole collision detection system is based off of being on the right sign and proximity.
        ' -> X
        '|
        'Y
        'If I'm moving to the right, I check to see where I am vs where the other control is.
        'If I'm on the left (even if I'm on the right edge, on the left side or on the right side)
        'I want to be to the left of the control


        'TopEdge snapping needs to align tops
        'BottomEdge snapping needs to butt the top of the top control with my bottom
        'We need to make sure that we aren't snapping the top of my control with the bottom of another
        'unless it is above

        'Find the best match
        Dim VReturn As New Point
        If SizeBox Is Me._MiddleRightBox Then
            For Each CurrControl As SnapControl In Controls
                LeftRight = Math.Abs(CurrControl.ScreenLoc.X - RightBound)
                RightRight = Math.Abs(CurrControl.ScreenLoc.X + CurrControl.Size.Width - RightBound)
                If LeftRight < RightRight AndAlso LeftRight < SmallestV AndAlso LeftRight < Me._ProximitySnap Then
                    SmallestV = LeftRight
                    NewVControl = CurrControl
                    VSnapLine = True
                End If
            Next CurrControl
        End If
        Return VReturn
    End Function

    ''' <summary>
    ''' Finds where a whole box of CurrSize at CurrScreenLoc should sit to line up with a target
    ''' edge. For each axis it tries four edge pairings per control and keeps one running minimum
    ''' across all controls. The box jumps only when that minimum is below _ProximitySnap and better
    ''' than the last jump. Ties keep the earlier pairing and control because every test is a strict
    ''' less-than. Example: a box at X 98 with width 50 and a control at X 100 with width 30 give
    ''' LeftLeft 2, LeftRight 32, RightLeft 48 and RightRight 18. With snap size 4, the box moves to
    ''' X 100. The returned point is in screen coordinates.
    ''' </summary>
    Private Function ProximitySnap(ByVal CurrScreenLoc As Point, ByVal CurrSize As Size, _
    ByVal Controls As List(Of SnapControl), _
    ByRef VSnapLine As Boolean, ByRef VSnapLineStart As Point, ByRef VSnapLineEnd As Point, _
    ByRef HSnapLine As Boolean, ByRef HSnapLineStart As Point, ByRef HSnapLineEnd As Point) As Point

        Dim TempSmallLeftLeft As Integer
        Dim TempSmallLeftRight As Integer
        Dim TempSmallRightLeft As Integer
        Dim TempSmallRightRight As Integer
        Dim TempSmallHTop As Integer
        Dim TempSmallHBottom As Integer
        Dim ReturnPoint As New Point
        TempSmallLeftLeft = 0
        TempSmallLeftRight = 0
        TempSmallRightLeft = 0
        TempSmallRightRight = 0
        Dim SmallestVVariant As ClosestPointsX = ClosestPointsX.LeftLeft
        Dim SmallestVRight As Integer = Int32.MaxValue
        Dim SmallestV As Integer = SmallestVRight
        Dim VClosestControl As SnapControl = Nothing

        'For the horizontal snapping. The sign changes with different subtraction of the control size
        Dim SmallestHVariant As ClosestPointsY = ClosestPointsY.TopTop
        Dim SmallestHBottom As Integer = Int32.MaxValue
        Dim SmallestH As Integer = SmallestHBottom
        Dim TempSmallHBottomBottom As Integer
        Dim TempSmallHBottomTop As Integer
        Dim HClosestControl As SnapControl = Nothing

        ReturnPoint.X = CurrScreenLoc.X
        ReturnPoint.Y = CurrScreenLoc.Y
        VSnapLine = False
        Dim CurrControl As SnapControl
        For Each CurrControl In Controls
            'Four cases. Left to left, left to right, right to left and right to right
            TempSmallLeftLeft = Math.Abs(CurrScreenLoc.X - CurrControl.ScreenLoc.X)
            If TempSmallLeftLeft < SmallestVRight Then
                SmallestVVariant = ClosestPointsX.LeftLeft
                SmallestVRight = TempSmallLeftLeft
            End If
            TempSmallLeftRight = Math.Abs((CurrScreenLoc.X) - (CurrControl.ScreenLoc.X + CurrControl.Size.Width))
            If TempSmallLeftRight < SmallestVRight Then
                SmallestVVariant = ClosestPointsX.LeftRight
                SmallestVRight = TempSmallLeftRight
            End If
            TempSmallRightLeft = Math.Abs(CurrControl.ScreenLoc.X - (CurrScreenLoc.X + CurrSize.Width))
            If TempSmallRightLeft < SmallestVRight Then
                SmallestVVariant = ClosestPointsX.RightLeft
                SmallestVRight = TempSmallRightLeft
            End If
            TempSmallRightRight = Math.Abs(CurrControl.ScreenLoc.X + CurrControl.Size.Width - (CurrScreenLoc.X + CurrSize.Width))
            If TempSmallRightRight < SmallestVRight Then
                SmallestVVariant = ClosestPointsX.RightRight
                SmallestVRight = TempSmallRightRight
            End If
            If SmallestVRight < Me._ProximitySnap AndAlso (SmallestVRight < SmallestV) Then
                'We compared and found one that should snap
                VSnapLine = True
                VClosestControl = CurrControl
                Select Case SmallestVVariant
                    Case Is = ClosestPointsX.LeftLeft
                        'Snapping our sizing control to the left
                        ReturnPoint.X = CurrControl.ScreenLoc.X
                    Case Is = ClosestPointsX.LeftRight
                        'Snapping our sizing control to the left, but at the right boundary
                        ReturnPoint.X = CurrControl.ScreenLoc.X + CurrControl.Size.Width
                    Case Is = ClosestPointsX.RightLeft
                        'Snapping our sizing control to the right, but at the left boundary
                        ReturnPoint.X = CurrControl.ScreenLoc.X - CurrSize.Width
                    Case Is = ClosestPointsX.RightRight
                        'Snapping our sizing control to the right
                        ReturnPoint.X = CurrControl.ScreenLoc.X + CurrControl.Size.Width - CurrSize.Width
                End Select
                SmallestV = SmallestVRight
            End If

            'For Horizontal Snapping
            TempSmallHTop = Math.Abs(CurrScreenLoc.Y - CurrControl.ScreenLoc.Y)
            If TempSmallHTop < SmallestHBottom Then
                SmallestHVariant = ClosestPointsY.TopTop
                SmallestHBottom = TempSmallHTop

            End If
            TempSmallHBottom = Math.Abs(CurrScreenLoc.Y - (CurrControl.ScreenLoc.Y + CurrControl.Size.Height))
            If TempSmallHBottom < SmallestHBottom Then
                SmallestHVariant = ClosestPointsY.TopBottom
                SmallestHBottom = TempSmallHBottom

            End If
            TempSmallHBottomTop = Math.Abs((CurrScreenLoc.Y + CurrSize.Height) - CurrControl.ScreenLoc.Y)
            If TempSmallHBottomTop < SmallestHBottom Then
                SmallestHVariant = ClosestPointsY.BottomTop
                SmallestHBottom = TempSmallHBottomTop

            End If
            TempSmallHBottomBottom = Math.Abs((CurrScreenLoc.Y + CurrSize.Height) - (CurrControl.ScreenLoc.Y + CurrControl.Size.Height))
            If TempSmallHBottomBottom < SmallestHBottom Then
                SmallestHVariant = ClosestPointsY.BottomBottom
                SmallestHBottom = TempSmallHBottomBottom

            End If
            If SmallestHBottom < Me._ProximitySnap AndAlso (SmallestHBottom < SmallestH) Then
                'We compared and something should snap
                HSnapLine = True
                HClosestControl = CurrControl
                Select Case SmallestHVariant
                    Case Is = ClosestPointsY.TopTop
                        'Snapping our sizing control to the top
                        ReturnPoint.Y = CurrControl.ScreenLoc.Y
                    Case Is = ClosestPointsY.TopBottom
                        'Snapping our sizing control to the top, but at the bottom boundary
                        ReturnPoint.Y = CurrControl.ScreenLoc.Y + CurrControl.Size.Height
                    Case Is = ClosestPointsY.BottomTop
                        'Snapping our sizing control to the bottom, but at the top boundary
                        ReturnPoint.Y = CurrControl.ScreenLoc.Y - CurrSize.Height
                    Case Is = ClosestPointsY.BottomBottom
                        'Snapping our sizing control to the bottom
                        ReturnPoint.Y = CurrControl.ScreenLoc.Y + CurrControl.Size.Height - CurrSize.Height
                End Select
                SmallestH = SmallestHBottom
            End If

        Next CurrControl

        If VSnapLine Then
            Dim StartX As Integer = 0
            Dim StartY As Integer = 0
            Dim EndY As Integer = 0
            ' The line runs from the higher of the two tops down to the other box's bottom, so it
            ' spans both boxes.
            If CurrScreenLoc.Y < VClosestControl.ScreenLoc.Y Then
                'Drawing from our top of the new control to the bottom of the existing control
                StartY = ReturnPoint.Y
                EndY = VClosestControl.ScreenLoc.Y + VClosestControl.Size.Height
            Else
                'Drawing from the top of the existing control to the bottom of our new control
                StartY = VClosestControl.ScreenLoc.Y
                EndY = ReturnPoint.Y + CurrSize.Height
            End If

            Select Case SmallestVVariant
                Case Is = ClosestPointsX.LeftLeft
                    StartX = VClosestControl.ScreenLoc.X - 1
                Case Is = ClosestPointsX.LeftRight
                    'Snapping our sizing control to the left, but at the right boundary
                    StartX = VClosestControl.ScreenLoc.X + VClosestControl.Size.Width
                Case Is = ClosestPointsX.RightLeft
                    'Snapping our sizing control to the right, but at the left boundary
                    StartX = VClosestControl.ScreenLoc.X
                Case Is = ClosestPointsX.RightRight
                    'Snapping our sizing control to the right
                    StartX = ReturnPoint.X + CurrSize.Width
            End Select
            ' Line ends are turned back into design surface client coordinates for drawing.
            VSnapLineStart = Me._DesignSurface.PointToClient(New Point(StartX, StartY))
            VSnapLineEnd = Me._DesignSurface.PointToClient(New Point(StartX, EndY))
        End If

        If HSnapLine Then
            Dim StartX As Integer = 0
            Dim StartY As Integer = 0
            Dim EndX As Integer = 0
            If CurrScreenLoc.X < HClosestControl.ScreenLoc.X Then
                StartX = ReturnPoint.X
                EndX = HClosestControl.ScreenLoc.X + HClosestControl.Size.Width
            Else
                StartX = HClosestControl.ScreenLoc.X
                EndX = ReturnPoint.X + CurrSize.Width
            End If

            Select Case SmallestHVariant
                Case Is = ClosestPointsY.TopTop
                    StartY = HClosestControl.ScreenLoc.Y - 1
                Case Is = ClosestPointsY.TopBottom
                    'Snapping our sizing control to the top, but at the bottom boundary
                    StartY = HClosestControl.ScreenLoc.Y + HClosestControl.Size.Height
                Case Is = ClosestPointsY.BottomTop
                    'Snapping our sizing control to the bottom, but at the top boundary
                    StartY = HClosestControl.ScreenLoc.Y
                Case Is = ClosestPointsY.BottomBottom
                    'Snapping our sizing control to the bottom
                    StartY = HClosestControl.ScreenLoc.Y + HClosestControl.Size.Height
            End Select

            HSnapLineStart = Me._DesignSurface.PointToClient(New Point(StartX, StartY))
            HSnapLineEnd = Me._DesignSurface.PointToClient(New Point(EndX, StartY))
        End If

        Return ReturnPoint
    End Function

    ''' <summary>
    ''' Returns on the first control, in list order, whose left or right edge lies more than 0 and
    ''' less than _ProximitySnap pixels from CurrScreenX. That is not always the nearest control.
    ''' SnapOffsetX is signed and is added to the edge to land on the target. Example: edge at 102,
    ''' a control's left at 100 and snap size 4 give distance 2 and offset -2. A distance of 0 is
    ''' skipped, so an edge that is already aligned reports no snap. When the result is False,
    ''' SnapOffsetX and SnappedCtl keep the values passed in.
    ''' </summary>
    Private Function FindProximitySnapX(ByVal CurrScreenX As Integer, ByVal Controls As List(Of SnapControl), ByRef SnapOffsetX As Integer, ByRef SnappedCtl As SnapControl) As Boolean
        FindProximitySnapX = False
        Dim TempSmallLeft As Integer = 0
        Dim TempSmallRight As Integer = 0
        For Each screenCtl As SnapControl In Controls
            'We will only snap forwards here. In our move method, we will make sure to take into account what direction the forwards are.
            'This means that we will be snapping our controls' left edge to the graph. Not our controls' right.
            TempSmallLeft = Math.Abs(screenCtl.ScreenLoc.X - CurrScreenX)
            If TempSmallLeft < Me._ProximitySnap AndAlso TempSmallLeft > 0 Then
                SnapOffsetX = screenCtl.ScreenLoc.X - CurrScreenX
                SnappedCtl = screenCtl
                Return True
            End If
            TempSmallRight = Math.Abs(screenCtl.ScreenLoc.X + screenCtl.Size.Width - CurrScreenX)
            If TempSmallRight < Me._ProximitySnap AndAlso TempSmallRight > 0 Then
                SnapOffsetX = screenCtl.ScreenLoc.X + screenCtl.Size.Width - CurrScreenX
                SnappedCtl = screenCtl
                Return True
            End If
        Next screenCtl
    End Function

    ''' <summary>
    ''' Same rule as FindProximitySnapX on the vertical axis, matching the top or bottom edge of
    ''' each control against CurrScreenY.
    ''' </summary>
    Private Function FindProximitySnapY(ByVal CurrScreenY As Integer, ByVal Controls As List(Of SnapControl), ByRef SnapOffsetY As Integer, ByRef SnappedCtl As SnapControl) As Boolean
        FindProximitySnapY = False
        Dim TempSmallTop As Integer = 0
        Dim TempSmallBottom As Integer = 0
        For Each screenCtl As SnapControl In Controls
            'We will only snap forwards here. In our move method, we will make sure to take into account what direction the forwards are.
            'This means that we will be snapping our controls' top to the graph. Not our controls' bottom.
            TempSmallTop = Math.Abs(screenCtl.ScreenLoc.Y - CurrScreenY)
            If TempSmallTop < Me._ProximitySnap AndAlso TempSmallTop > 0 Then
                SnapOffsetY = screenCtl.ScreenLoc.Y - CurrScreenY
                SnappedCtl = screenCtl
                Return True
            End If
            TempSmallBottom = Math.Abs(screenCtl.ScreenLoc.Y + screenCtl.Size.Height - CurrScreenY)
            If TempSmallBottom < Me._ProximitySnap AndAlso TempSmallBottom > 0 Then
                SnapOffsetY = screenCtl.ScreenLoc.Y + screenCtl.Size.Height - CurrScreenY
                SnappedCtl = screenCtl
                Return True
            End If
        Next screenCtl
    End Function
#End Region

#Region " Glyph Events "
    Private Sub MouseEnter_SizeGlyph(ByVal sender As Object, ByVal e As EventArgs)
        If Me._BoundControl Is Nothing Then Return
        ' While resizing, entering another box leaves the cursor and _CurrSizeGlyph alone, so
        ' crossing a box mid-drag does not change the resize cursor.
        If Not Me._IsResizing Then
            'set up the proper mouse pointer
            If sender Is Me._TopLeftBox Then
                Me._DesignSurface.Cursor = Cursors.SizeNWSE
                Me._CurrSizeGlyph = ResizeGlyph.TopLeft
            ElseIf sender Is Me._TopCenterBox Then
                Me._DesignSurface.Cursor = Cursors.SizeNS
                Me._CurrSizeGlyph = ResizeGlyph.TopCenter
            ElseIf sender Is Me._TopRightBox Then
                Me._DesignSurface.Cursor = Cursors.SizeNESW
                Me._CurrSizeGlyph = ResizeGlyph.TopRight
            ElseIf sender Is Me._MiddleRightBox Then
                Me._DesignSurface.Cursor = Cursors.SizeWE
                Me._CurrSizeGlyph = ResizeGlyph.MiddleRight
            ElseIf sender Is Me._BottomRightBox Then
                Me._DesignSurface.Cursor = Cursors.SizeNWSE
                Me._CurrSizeGlyph = ResizeGlyph.BottomRight
            ElseIf sender Is Me._BottomCenterBox Then
                Me._DesignSurface.Cursor = Cursors.SizeNS
                Me._CurrSizeGlyph = ResizeGlyph.BottomCenter
            ElseIf sender Is Me._BottomLeftBox Then
                Me._DesignSurface.Cursor = Cursors.SizeNESW
                Me._CurrSizeGlyph = ResizeGlyph.BottomLeft
            ElseIf sender Is Me._MiddleLeftBox Then
                Me._DesignSurface.Cursor = Cursors.SizeWE
                Me._CurrSizeGlyph = ResizeGlyph.MiddleLeft
            Else
                Me._DesignSurface.Cursor = Cursors.Default
                Me._CurrSizeGlyph = ResizeGlyph.None
            End If
        End If
    End Sub
    Private Sub MouseLeave_SizeGlyph(ByVal sender As Object, ByVal e As EventArgs)
        Me._CurrSizeGlyph = ResizeGlyph.None
        Me._DesignSurface.Cursor = Cursors.Default
    End Sub
    Private Sub MouseDown_SizeGlyph(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only the left button starts a resize. Other buttons leave _IsResizing as it was.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Return
        If Me._BoundControl Is Nothing Then Return
        'Start the resize process, only for the left mouse button
        Me._IsResizing = True
        'Capture our start points
        Me._ResizeStartMouseLocation = Me._DesignSurface.PointToClient(DirectCast(sender, Control).PointToScreen(e.Location))
        ' The start mouse position is stored in design surface coordinates, the same frame
        ' MouseMove measures in. The start location and size are kept so every move is computed
        ' from the start state rather than added up move by move.
        Me._ResizeStartCtlLocation = Me._BoundControl.Location
        Me._ResizeStartCtlSize = Me._BoundControl.Size
        ' The snap list is rebuilt only here. MouseMove acts only after this, so _DesignerControls
        ' is filled whenever it is read there.
        Me.FindDesignerControls()
    End Sub
    ''' <summary>
    ''' Releasing any button ends the resize, not only the left one.
    ''' </summary>
    Private Sub MouseUp_SizeGlyph(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me._IsResizing = False
    End Sub
    ''' <summary>
    ''' Windows Forms captures the mouse for the control that got the button press. sender therefore
    ''' stays the pressed glyph for the whole drag, even when the pointer leaves it.
    ''' </summary>
    Private Sub MouseMove_SizeGlyph(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me._BoundControl Is Nothing Then Return
        If Not Me._IsResizing Then Return
        'Selected Control Positions
        Dim currLocation As Point
        Dim currSize As Size                        'Size of the control we're resizing
        Dim currLocationDiff As Point                      'This is the difference between our start mouse position and current. 
        Dim VSnapLine As Boolean = False            'This indicates whether we have a vertical snap line or not
        Dim VSnapLineStart, VSnapLineEnd As New Point   'For drawing our snap lines
        Dim HSnapLine As Boolean = False            'This indicates whether we have a horizontal snap line or not
        Dim HSnapLineStart, HSnapLineEnd As New Point 'For drawing our snap lines
        'Move Offsets
        Dim SnapOffsetX As Integer = 0
        Dim SnapOffsetY As Integer = 0
        Dim ProximitySnapX, ProximitySnapY As Boolean
        'Our Drawn lines
        Dim VLeftStartX, VLeftStartY As Integer
        Dim VRightStartX, VRightEndY As Integer
        Dim VCtlToSnap As SnapControl = Nothing
        Dim HTopStartX, HTopStartY As Integer
        Dim HBottomStartY, HBottomEndX As Integer
        Dim HCtlToSnap As SnapControl = Nothing

        'Current Calcs
        currLocationDiff = New Point(Me._DesignSurface.PointToClient(DirectCast(sender, Control).PointToScreen(e.Location)).X - Me._ResizeStartMouseLocation.X, _
                              Me._DesignSurface.PointToClient(DirectCast(sender, Control).PointToScreen(e.Location)).Y - Me._ResizeStartMouseLocation.Y)

        ' currLocationDiff, computed just above, goes through screen coordinates into design
        ' surface client coordinates because e.Location is relative to the glyph box, and that box
        ' is moved on every redraw. Measuring against the fixed surface keeps the drag delta
        ' steady. Only a difference is used, so it holds in the bound control's parent frame too,
        ' since the two client frames differ only by a translation.
        currLocation = New Point
        currSize = New Size
        SnapOffsetX = 0
        SnapOffsetY = 0
        ProximitySnapX = False
        ProximitySnapY = False
        'Anticipate our changes (find our offset)
        If sender Is Me._TopLeftBox Then
            ' Left and top handles move the location by the delta and take the same amount from
            ' the size, so the opposite edge stays put. Example: start X 50 and width 100, dragged
            ' 10 to the left, give X 40 and width 110, with the right edge still at 150.
            currLocation = New Point(Me._ResizeStartCtlLocation.X + currLocationDiff.X, _
                                 Me._ResizeStartCtlLocation.Y + currLocationDiff.Y)
            currSize = New Size(Me._ResizeStartCtlSize.Width - currLocationDiff.X, _
                                Me._ResizeStartCtlSize.Height - currLocationDiff.Y)
            ' Left-side handles test the left edge in screen coordinates. A snap then moves that
            ' edge by the offset and takes the same amount from the width, so the right edge stays
            ' fixed.
            ProximitySnapX = Me.FindProximitySnapX(Me._BoundControl.Parent.PointToScreen(currLocation).X, Me._DesignerControls, SnapOffsetX, VCtlToSnap)
            If ProximitySnapX Then
                currLocation.X = currLocation.X + SnapOffsetX
                currSize.Width = currSize.Width - SnapOffsetX
                VSnapLine = True
                ' The snap line sits one pixel outside the moved edge: left of it here, and right
                ' of it for the right-side handles.
                VLeftStartX = currLocation.X - 1
                VRightStartX = VLeftStartX
                ' Decides which way the line runs by comparing the snapped control's top with the
                ' bound control's position before the new bounds are applied.
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).Y < VCtlToSnap.ScreenLoc.Y Then
                    'Start at our Top and go to the bottom of the SnapCtl
                    VLeftStartY = currLocation.Y
                    VRightEndY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y + VCtlToSnap.Size.Height
                Else
                    'Start at the top of the snapCtl and go to the bottom of our snap box
                    VLeftStartY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y
                    VRightEndY = currLocation.Y + currSize.Height
                End If
                VSnapLineStart = New Point(VLeftStartX, VLeftStartY)
                VSnapLineEnd = New Point(VRightStartX, VRightEndY)
            End If
            ProximitySnapY = Me.FindProximitySnapY(Me._BoundControl.Parent.PointToScreen(currLocation).Y, Me._DesignerControls, SnapOffsetY, HCtlToSnap)
            If ProximitySnapY Then
                currLocation.Y = currLocation.Y + SnapOffsetY
                currSize.Height = currSize.Height - SnapOffsetY
                HSnapLine = True
                HTopStartY = currLocation.Y - 1
                HBottomStartY = HTopStartY
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).X < HCtlToSnap.ScreenLoc.X Then
                    'Start at our Left and go to the right of the SnapCtl
                    HTopStartX = currLocation.X
                    HBottomEndX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X + HCtlToSnap.Size.Width
                Else
                    'Start at the left of the snapCtl and go to the right of our snap box
                    HTopStartX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X
                    HBottomEndX = currLocation.X + currSize.Width
                End If
                HSnapLineStart = New Point(HTopStartX, HTopStartY)
                HSnapLineEnd = New Point(HBottomEndX, HBottomStartY)
            End If
        ElseIf sender Is Me._TopCenterBox Then
            currLocation = New Point(Me._ResizeStartCtlLocation.X, _
                                 Me._ResizeStartCtlLocation.Y + currLocationDiff.Y)
            currSize = New Size(Me._ResizeStartCtlSize.Width, _
                                Me._ResizeStartCtlSize.Height - currLocationDiff.Y)
            ProximitySnapY = Me.FindProximitySnapY(Me._BoundControl.Parent.PointToScreen(currLocation).Y, Me._DesignerControls, SnapOffsetY, HCtlToSnap)
            If ProximitySnapY Then
                currLocation.Y = currLocation.Y + SnapOffsetY
                currSize.Height = currSize.Height - SnapOffsetY
                HSnapLine = True
                HTopStartY = currLocation.Y - 1
                HBottomStartY = HTopStartY
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).X < HCtlToSnap.ScreenLoc.X Then
                    'Start at our Left and go to the right of the SnapCtl
                    HTopStartX = currLocation.X
                    HBottomEndX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X + HCtlToSnap.Size.Width
                Else
                    'Start at the left of the snapCtl and go to the right of our snap box
                    HTopStartX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X
                    HBottomEndX = currLocation.X + currSize.Width
                End If
                HSnapLineStart = New Point(HTopStartX, HTopStartY)
                HSnapLineEnd = New Point(HBottomEndX, HBottomStartY)
            End If
        ElseIf sender Is Me._TopRightBox Then
            currLocation = New Point(Me._ResizeStartCtlLocation.X, _
                                 Me._ResizeStartCtlLocation.Y + currLocationDiff.Y)
            currSize = New Size(Me._ResizeStartCtlSize.Width + currLocationDiff.X, _
                                Me._ResizeStartCtlSize.Height - currLocationDiff.Y)
            ' Right-side handles test the right edge, which is the left screen position plus the
            ' new width. A snap changes only the width.
            ProximitySnapX = Me.FindProximitySnapX(Me._BoundControl.Parent.PointToScreen(currLocation).X + currSize.Width, Me._DesignerControls, SnapOffsetX, VCtlToSnap)
            If ProximitySnapX Then
                currSize.Width = currSize.Width + SnapOffsetX
                VSnapLine = True
                'Draw with the internal location
                VLeftStartX = currLocation.X + currSize.Width + 1
                VRightStartX = VLeftStartX
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).Y < VCtlToSnap.ScreenLoc.Y Then
                    'Start at our Top and go to the bottom of the SnapCtl
                    VLeftStartY = currLocation.Y
                    VRightEndY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y + VCtlToSnap.Size.Height
                Else
                    'Start at the top of the snapCtl and go to the bottom of our snap box
                    VLeftStartY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y
                    VRightEndY = currLocation.Y + currSize.Height
                End If
                VSnapLineStart = New Point(VLeftStartX, VLeftStartY)
                VSnapLineEnd = New Point(VRightStartX, VRightEndY)
            End If
            ProximitySnapY = Me.FindProximitySnapY(Me._BoundControl.Parent.PointToScreen(currLocation).Y, Me._DesignerControls, SnapOffsetY, HCtlToSnap)
            If ProximitySnapY Then
                currLocation.Y = currLocation.Y + SnapOffsetY
                currSize.Height = currSize.Height - SnapOffsetY
                HSnapLine = True
                HTopStartY = currLocation.Y - 1
                HBottomStartY = HTopStartY
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).X < HCtlToSnap.ScreenLoc.X Then
                    'Start at our Left and go to the right of the SnapCtl
                    HTopStartX = currLocation.X
                    HBottomEndX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X + HCtlToSnap.Size.Width
                Else
                    'Start at the left of the snapCtl and go to the right of our snap box
                    HTopStartX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X
                    HBottomEndX = currLocation.X + currSize.Width
                End If
                HSnapLineStart = New Point(HTopStartX, HTopStartY)
                HSnapLineEnd = New Point(HBottomEndX, HBottomStartY)
            End If
        ElseIf sender Is Me._MiddleRightBox Then
            ' This handle never moves the location, so the current location equals the one
            ' captured at mouse down.
            currLocation = Me._BoundControl.Location
            currSize = New Size(Me._ResizeStartCtlSize.Width + currLocationDiff.X, Me._ResizeStartCtlSize.Height)
            ProximitySnapX = Me.FindProximitySnapX(Me._BoundControl.Parent.PointToScreen(currLocation).X + currSize.Width, Me._DesignerControls, SnapOffsetX, VCtlToSnap)
            If ProximitySnapX Then
                currSize.Width = currSize.Width + SnapOffsetX
                VSnapLine = True
                'Draw with the internal location
                VLeftStartX = currLocation.X + currSize.Width + 1
                VRightStartX = VLeftStartX
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).Y < VCtlToSnap.ScreenLoc.Y Then
                    'Start at our Top and go to the bottom of the SnapCtl
                    VLeftStartY = currLocation.Y
                    VRightEndY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y + VCtlToSnap.Size.Height
                Else
                    'Start at the top of the snapCtl and go to the bottom of our snap box
                    VLeftStartY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y
                    VRightEndY = currLocation.Y + currSize.Height
                End If
                VSnapLineStart = New Point(VLeftStartX, VLeftStartY)
                VSnapLineEnd = New Point(VRightStartX, VRightEndY)
            End If
        ElseIf sender Is Me._BottomRightBox Then
            currLocation = Me._BoundControl.Location
            currSize = New Size(Me._ResizeStartCtlSize.Width + currLocationDiff.X, Me._ResizeStartCtlSize.Height + currLocationDiff.Y)
            ProximitySnapX = Me.FindProximitySnapX(Me._BoundControl.Parent.PointToScreen(currLocation).X + currSize.Width, Me._DesignerControls, SnapOffsetX, VCtlToSnap)
            If ProximitySnapX Then
                currSize.Width = currSize.Width + SnapOffsetX
                VSnapLine = True
                'Draw with the internal location
                VLeftStartX = currLocation.X + currSize.Width + 1
                VRightStartX = VLeftStartX
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).Y < VCtlToSnap.ScreenLoc.Y Then
                    'Start at our Top and go to the bottom of the SnapCtl
                    VLeftStartY = currLocation.Y
                    VRightEndY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y + VCtlToSnap.Size.Height
                Else
                    'Start at the top of the snapCtl and go to the bottom of our snap box
                    VLeftStartY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y
                    VRightEndY = currLocation.Y + currSize.Height
                End If
                VSnapLineStart = New Point(VLeftStartX, VLeftStartY)
                VSnapLineEnd = New Point(VRightStartX, VRightEndY)
            End If
            ProximitySnapY = Me.FindProximitySnapY(Me._BoundControl.Parent.PointToScreen(currLocation).Y + currSize.Height, Me._DesignerControls, SnapOffsetY, HCtlToSnap)
            If ProximitySnapY Then
                currSize.Height = currSize.Height + SnapOffsetY
                HSnapLine = True
                HTopStartY = currLocation.Y + currSize.Height + 1
                HBottomStartY = HTopStartY
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).X < HCtlToSnap.ScreenLoc.X Then
                    'Start at our Left and go to the right of the SnapCtl
                    HTopStartX = currLocation.X
                    HBottomEndX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X + HCtlToSnap.Size.Width
                Else
                    'Start at the left of the snapCtl and go to the right of our snap box
                    HTopStartX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X
                    HBottomEndX = currLocation.X + currSize.Width
                End If
                HSnapLineStart = New Point(HTopStartX, HTopStartY)
                HSnapLineEnd = New Point(HBottomEndX, HBottomStartY)
            End If
        ElseIf sender Is Me._BottomCenterBox Then
            currLocation = Me._BoundControl.Location
            currSize = New Size(Me._ResizeStartCtlSize.Width, Me._ResizeStartCtlSize.Height + currLocationDiff.Y)
            ProximitySnapY = Me.FindProximitySnapY(Me._BoundControl.Parent.PointToScreen(currLocation).Y + currSize.Height, Me._DesignerControls, SnapOffsetY, HCtlToSnap)
            If ProximitySnapY Then
                currSize.Height = currSize.Height + SnapOffsetY
                HSnapLine = True
                HTopStartY = currLocation.Y + currSize.Height + 1
                HBottomStartY = HTopStartY
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).X < HCtlToSnap.ScreenLoc.X Then
                    'Start at our Left and go to the right of the SnapCtl
                    HTopStartX = currLocation.X
                    HBottomEndX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X + HCtlToSnap.Size.Width
                Else
                    'Start at the left of the snapCtl and go to the right of our snap box
                    HTopStartX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X
                    HBottomEndX = currLocation.X + currSize.Width
                End If
                HSnapLineStart = New Point(HTopStartX, HTopStartY)
                HSnapLineEnd = New Point(HBottomEndX, HBottomStartY)
            End If
        ElseIf sender Is Me._BottomLeftBox Then
            currLocation = New Point(Me._ResizeStartCtlLocation.X + currLocationDiff.X, _
                                 Me._ResizeStartCtlLocation.Y)
            currSize = New Size(Me._ResizeStartCtlSize.Width - currLocationDiff.X, _
                                Me._ResizeStartCtlSize.Height + currLocationDiff.Y)
            ProximitySnapX = Me.FindProximitySnapX(Me._BoundControl.Parent.PointToScreen(currLocation).X, Me._DesignerControls, SnapOffsetX, VCtlToSnap)
            If ProximitySnapX Then
                currLocation.X = currLocation.X + SnapOffsetX
                currSize.Width = currSize.Width - SnapOffsetX
                VSnapLine = True
                VLeftStartX = currLocation.X - 1
                VRightStartX = VLeftStartX
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).Y < VCtlToSnap.ScreenLoc.Y Then
                    'Start at our Top and go to the bottom of the SnapCtl
                    VLeftStartY = currLocation.Y
                    VRightEndY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y + VCtlToSnap.Size.Height
                Else
                    'Start at the top of the snapCtl and go to the bottom of our snap box
                    VLeftStartY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y
                    VRightEndY = currLocation.Y + currSize.Height
                End If
                VSnapLineStart = New Point(VLeftStartX, VLeftStartY)
                VSnapLineEnd = New Point(VRightStartX, VRightEndY)
            End If
            ProximitySnapY = Me.FindProximitySnapY(Me._BoundControl.Parent.PointToScreen(currLocation).Y + currSize.Height, Me._DesignerControls, SnapOffsetY, HCtlToSnap)
            If ProximitySnapY Then
                currSize.Height = currSize.Height + SnapOffsetY
                HSnapLine = True
                HTopStartY = currLocation.Y + currSize.Height + 1
                HBottomStartY = HTopStartY
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).X < HCtlToSnap.ScreenLoc.X Then
                    'Start at our Left and go to the right of the SnapCtl
                    HTopStartX = currLocation.X
                    HBottomEndX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X + HCtlToSnap.Size.Width
                Else
                    'Start at the left of the snapCtl and go to the right of our snap box
                    HTopStartX = Me._BoundControl.Parent.PointToClient(HCtlToSnap.ScreenLoc).X
                    HBottomEndX = currLocation.X + currSize.Width
                End If
                HSnapLineStart = New Point(HTopStartX, HTopStartY)
                HSnapLineEnd = New Point(HBottomEndX, HBottomStartY)
            End If
        ElseIf sender Is Me._MiddleLeftBox Then
            currLocation = New Point(Me._ResizeStartCtlLocation.X + currLocationDiff.X, Me._ResizeStartCtlLocation.Y)
            currSize = New Size(Me._ResizeStartCtlSize.Width - currLocationDiff.X, Me._ResizeStartCtlSize.Height)
            ProximitySnapX = Me.FindProximitySnapX(Me._BoundControl.Parent.PointToScreen(currLocation).X, Me._DesignerControls, SnapOffsetX, VCtlToSnap)
            If ProximitySnapX Then
                currLocation.X = currLocation.X + SnapOffsetX
                currSize.Width = currSize.Width - SnapOffsetX
                VSnapLine = True
                VLeftStartX = currLocation.X - 1
                VRightStartX = VLeftStartX
                If Me._BoundControl.Parent.PointToScreen(Me._BoundControl.Location).Y < VCtlToSnap.ScreenLoc.Y Then
                    'Start at our Top and go to the bottom of the SnapCtl
                    VLeftStartY = currLocation.Y
                    VRightEndY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y + VCtlToSnap.Size.Height
                Else
                    'Start at the top of the snapCtl and go to the bottom of our snap box
                    VLeftStartY = Me._BoundControl.Parent.PointToClient(VCtlToSnap.ScreenLoc).Y
                    VRightEndY = currLocation.Y + currSize.Height
                End If
                VSnapLineStart = New Point(VLeftStartX, VLeftStartY)
                VSnapLineEnd = New Point(VRightStartX, VRightEndY)
            End If
        End If
        ' Setting Bounds raises the bound control's LocationChanged and SizeChanged, whose
        ' handlers redraw the glyphs with no snap lines. The call after it runs last and carries
        ' this move's snap-line arguments.
        Me._BoundControl.Bounds = New Rectangle(currLocation, currSize)
        Me.DrawLayoutGlyphs(VSnapLine, VSnapLineStart, VSnapLineEnd, HSnapLine, HSnapLineStart, HSnapLineEnd)
    End Sub
#End Region

#Region " Bound Control Events "
    ''' <summary>
    ''' Any move or resize of the bound control, including the one from Bounds in MouseMove, puts
    ''' the boxes back around it.
    ''' </summary>
    Private Sub ControlLocationChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.DrawLayoutGlyphs(False, Nothing, Nothing, False, Nothing, Nothing)
    End Sub
    Private Sub ControlSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.DrawLayoutGlyphs(False, Nothing, Nothing, False, Nothing, Nothing)
    End Sub

#End Region

End Class
