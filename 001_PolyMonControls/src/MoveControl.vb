' Lets a user drag a control around a design surface by a small grab-handle panel, snapping its
' edges to nearby named controls and dropping it into the container under the cursor. Binding a
' control through BoundControl puts the glyph panel on the design surface and keeps it over the
' control's top edge as the control moves or resizes. A left press on the glyph lifts the control
' onto the design surface and snapshots every other candidate snap target. Each mouse move then
' offsets the control by the cursor's travel and passes the result through proximity snapping.
' Release reparents it to the deepest drop-accepting container under the cursor and restores its
' saved dock and anchor.
Partial Public Class MoveControl

#Region "MoveControl CTOR"

  ''' <summary>
  ''' The glyph panel is wired to its own mouse and paint events here, but it only joins the design
  ''' surface once a control is bound.
  ''' </summary>
  Public Sub New(ByVal DesignSurface As Control)

    _CtlPanel.BackColor = Color.White
    _CtlPanel.Size = New Size(_MoveGlyphSize, _MoveGlyphSize)

    _DesignSurface = DesignSurface

    AddHandler _CtlPanel.MouseEnter, New EventHandler(AddressOf MouseEnter_MoveGlyph)
    AddHandler _CtlPanel.MouseLeave, New EventHandler(AddressOf MouseLeave_MoveGlyph)
    AddHandler _CtlPanel.MouseDown, New MouseEventHandler(AddressOf MouseDown_MoveGlyph)
    AddHandler _CtlPanel.MouseUp, New MouseEventHandler(AddressOf MouseUp_MoveGlyph)
    AddHandler _CtlPanel.MouseMove, New MouseEventHandler(AddressOf MouseMove_MoveGlyph)
    AddHandler _CtlPanel.Paint, New PaintEventHandler(AddressOf OnPaint)

  End Sub

#End Region

#Region "Private vars"

  Private _BoundControl As Control
  Private _DesignSurface As Control
  ''' <summary>
  ''' Dock and anchor are captured when a different control is bound and restored on release,
  ''' because a press clears both while dragging.
  ''' </summary>
  Private _BoundControlDockStyle As DockStyle
  Private _BoundControlAnchorFlags As AnchorStyles

  Private _IsMoving As Boolean = False
  ''' <summary>
  ''' Both drag start points are in screen coordinates, so moves are computed independently of which
  ''' container the control sits in.
  ''' </summary>
  Private _MoveStartMouseLocationScr As Point = Nothing
  Private _MoveStartCtlLocationScr As Point = Nothing
  Private _NeedsReparenting As Boolean = False

#End Region

#Region "Internal rectangles"

  Private _OuterFrameRect As Rectangle
  ''' <summary>
  ''' Glyph side length in pixels; the glyph sits _MoveGlyphXOffset pixels in from the bound
  ''' control's left edge.
  ''' </summary>
  Private _MoveGlyphSize As Integer = 15
  Private _MoveGlyphXOffset As Integer = 5
  Private _MoveGlyphRect As Rectangle

#End Region

#Region "Private Controls"

  ''' <summary>
  ''' The grab handle itself; it is never given a Name, so FindChildControls never treats it as a
  ''' snap target.
  ''' </summary>
  Private _CtlPanel As New Panel

#End Region

#Region "Private arrays"

  ''' <summary>
  ''' Snapshot of a snap target taken at drag start, so its screen position and size stay fixed for
  ''' the whole drag even if it moves.
  ''' </summary>
  Private Class SnapControl

    Public Sub New(ByVal Ctl As Control, ByVal ScreenLoc As Point, ByVal Size As Size)
      Me._Ctl = Ctl
      Me._ScreenLoc = ScreenLoc
      Me._Size = Size
    End Sub

    Private _Ctl As Control
    Private _ScreenLoc As Point
    Private _Size As Size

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

#End Region

#Region "Private enums"

  ''' <summary>
  ''' In each name the first word is the dragged control's edge and the second is the other
  ''' control's edge, so LeftRight means the dragged left edge against the other's right edge.
  ''' </summary>
  Private Enum ClosestPointsX
    LeftLeft = 0
    LeftRight = 1
    RightLeft = 2
    RightRight = 3
  End Enum

  Private Enum ClosestPointsY
    TopTop = 0
    TopBottom = 1
    BottomTop = 2
    BottomBottom = 3
  End Enum

#End Region

#Region "Private lists"

  ''' <summary>
  ''' Rebuilt on every press, and read by every move until the next press.
  ''' </summary>
  Private _DesignerControls As List(Of SnapControl)

#End Region

#Region "PROPERTIES"

  ''' <summary>
  ''' Snap threshold in pixels, tested with strict less-than: at 4 an edge gap of 3 snaps and a gap
  ''' of 4 does not, and 0 or less disables snapping because gaps are never negative.
  ''' </summary>
  Private _ProximitySnap As Integer = 4

  ReadOnly Property DesignSurface() As Control
    Get
      Return _DesignSurface
    End Get
  End Property

  Property BoundControl() As Control
    Get
      Return _BoundControl
    End Get
    Set(ByVal value As Control)
      ' Unbinding removes the glyph from the surface and unhooks the old control, so it no longer
      ' triggers redraws.
      If value Is Nothing Then
        If _DesignSurface.Controls.Contains(_CtlPanel) Then
          _DesignSurface.Controls.Remove(_CtlPanel)
        End If
        If _BoundControl IsNot Nothing Then
          RemoveHandler _BoundControl.SizeChanged, AddressOf ControlResized
          RemoveHandler _BoundControl.LocationChanged, AddressOf ControlLocationChanged
        End If
        _BoundControl = Nothing
      Else
        ' Only when the target changes are dock and anchor re-read, so rebinding the control
        ' already bound keeps the values saved before a drag cleared them.
        If _BoundControl Is Nothing Then
          'Completely new target
          If Not _DesignSurface.Controls.Contains(_CtlPanel) Then
            _DesignSurface.Controls.Add(_CtlPanel)
          End If
          AddHandler value.SizeChanged, AddressOf ControlResized
          AddHandler value.LocationChanged, AddressOf ControlLocationChanged
          _BoundControlAnchorFlags = value.Anchor
          _BoundControlDockStyle = value.Dock
        ElseIf _BoundControl IsNot value Then
          'New target is not current target
          RemoveHandler _BoundControl.SizeChanged, AddressOf ControlResized
          RemoveHandler _BoundControl.LocationChanged, AddressOf ControlLocationChanged
          If Not _DesignSurface.Controls.Contains(_CtlPanel) Then
            _DesignSurface.Controls.Add(_CtlPanel)
          End If
          AddHandler value.SizeChanged, AddressOf ControlResized
          AddHandler value.LocationChanged, AddressOf ControlLocationChanged
          _BoundControlAnchorFlags = value.Anchor
          _BoundControlDockStyle = value.Dock
        Else
          'New target IS current target
          RemoveHandler _BoundControl.SizeChanged, AddressOf ControlResized
          ' Removing before adding leaves a single subscription per event when the same control is
          ' bound again, rather than a doubled redraw.
          RemoveHandler _BoundControl.LocationChanged, AddressOf ControlLocationChanged
          If Not _DesignSurface.Controls.Contains(_CtlPanel) Then
            _DesignSurface.Controls.Add(_CtlPanel)
          End If
          AddHandler value.SizeChanged, AddressOf ControlResized
          AddHandler value.LocationChanged, AddressOf ControlLocationChanged
        End If
        _BoundControl = value
        ' The control is raised first and the glyph afterwards, so the glyph stays on top of it.
        value.BringToFront()
        RedrawGlyph()

      End If
      _CtlPanel.BringToFront()
    End Set
  End Property

  ''' <summary>
  ''' Takes effect on the next mouse move; the value is not checked.
  ''' </summary>
  Property ProximitySnapSize() As Integer
    Get
      Return _ProximitySnap
    End Get
    Set(ByVal value As Integer)
      _ProximitySnap = value
    End Set
  End Property

  ''' <summary>
  ''' The glyph is repositioned and resized immediately, and the initial 15 is also what the
  ''' constructor sizes the panel with.
  ''' </summary>
  Property MoveGlyphSize() As Integer
    Get
      Return _MoveGlyphSize
    End Get
    Set(ByVal value As Integer)
      _MoveGlyphSize = value
      RedrawGlyph()
    End Set
  End Property

  Property MoveGlyphOffset() As Integer
    Get
      Return _MoveGlyphXOffset
    End Get
    Set(ByVal value As Integer)
      _MoveGlyphXOffset = value
      RedrawGlyph()
    End Set
  End Property

#End Region

#Region "Paint/Redraw"

  ''' <summary>
  ''' Moves and repaints the glyph over the bound control, or takes it off the surface when nothing
  ''' is bound. The snap-line arguments are accepted but this body does not draw them.
  ''' </summary>
  Private Sub RedrawGlyph(Optional ByVal DrawVSnapLine As Boolean = False, Optional ByVal VSnapLineStart As Point = Nothing, Optional ByVal VSnapLineEnd As Point = Nothing, _
                          Optional ByVal DrawHSnapLine As Boolean = False, Optional ByVal HSnapLineStart As Point = Nothing, Optional ByVal HSnapLineEnd As Point = Nothing)

    CalculateAllBounds()

    If _BoundControl IsNot Nothing Then
      With _CtlPanel
        .BackColor = Color.White
        .AutoSize = False
        .Location = _MoveGlyphRect.Location
        .Size = _MoveGlyphRect.Size
        ' The grab handle is painted straight onto the panel's client area with a temporary
        ' Graphics, which is disposed at the end of the Using block.
        Using g As Graphics = _CtlPanel.CreateGraphics
          ControlPaint.DrawContainerGrabHandle(g, _CtlPanel.ClientRectangle)
        End Using
        .BringToFront()
      End With
      _DesignSurface.Invalidate()
    Else
      ' Refresh rather than Invalidate repaints the vacated area at once.
      If _DesignSurface.Controls.Contains(_CtlPanel) Then
        _DesignSurface.Controls.Remove(_CtlPanel)
        _DesignSurface.Refresh()
      End If
    End If
    _CtlPanel.BringToFront()
  End Sub

  ''' <summary>
  ''' Places the move glyph at the bound control's top, _MoveGlyphXOffset in from its left, in design
  ''' surface client coordinates. With no control bound it does nothing.
  ''' </summary>
  Private Sub CalculateAllBounds()
    If _BoundControl Is Nothing Then Return
    ' Location is relative to the parent, so it goes through screen coordinates into
    ' design-surface client coordinates. A parent at surface point (100,50) holding the control at
    ' (10,20) gives (110,70), and the glyph rectangle then starts at (115,70). The control must
    ' have a parent.
    Dim CtlLoc As Point = _DesignSurface.PointToClient(_BoundControl.Parent.PointToScreen(_BoundControl.Location))
    _MoveGlyphRect = New Rectangle(CtlLoc.X + _MoveGlyphXOffset, CtlLoc.Y, _MoveGlyphSize, _MoveGlyphSize)
  End Sub

#End Region

#Region "Proximity tracking"

  ''' <summary>
  ''' Depth-first search for the innermost AllowDrop container whose client area contains the
  ''' cursor, skipping the dragged control and its contents. Siblings are tried in Controls order
  ''' and the first hit wins. Nothing comes back when no direct child of SourceCtl qualifies.
  ''' </summary>
  Private Function FindNewParent(ByVal SourceCtl As Control, ByVal DroppedCtl As Control, ByVal CursorScreenLoc As Point) As Control
    Dim Result As Control = Nothing
    For Each ctl As Control In SourceCtl.Controls
      If Not ctl Is DroppedCtl AndAlso ctl.AllowDrop Then
        If ctl.RectangleToScreen(ctl.ClientRectangle).Contains(CursorScreenLoc) Then
          ' A hit descends into its children; if none of them qualifies, the hit itself is the
          ' deepest container.
          Result = FindNewParent(ctl, DroppedCtl, CursorScreenLoc)
          If Result Is Nothing Then
            Return ctl
          End If
          Return Result
        End If
      End If
    Next
    Return Result
  End Function

  ''' <summary>
  ''' Called at drag start, after the control has been lifted onto the surface, so the snapshot
  ''' reflects the layout at that moment.
  ''' </summary>
  Private Sub FindDesignerControls()
    If _DesignerControls IsNot Nothing Then
      For Each ctlBounds As SnapControl In _DesignerControls
        ctlBounds = Nothing
      Next
      _DesignerControls.Clear()
    End If
    _DesignerControls = FindChildControls(_DesignSurface)
  End Sub

  Private Function FindChildControls(ByVal RootControl As Control) As List(Of SnapControl)
    Dim Result As New List(Of SnapControl)()
    For Each ctl As Control In RootControl.Controls
      ' Unnamed controls and the dragged control are skipped along with everything inside them,
      ' because the recursion happens only for controls that pass this test.
      If Not ctl Is _BoundControl And Not String.IsNullOrEmpty(ctl.Name) Then
        Result.Add(New SnapControl(ctl, ctl.Parent.PointToScreen(ctl.Location), ctl.Size))
        Result.AddRange(FindChildControls(ctl))
      End If
    Next
    Return Result
  End Function

  ''' <summary>
  ''' Finds, across all snapshots, the single closest left-or-right edge pair and the closest
  ''' top-or-bottom edge pair within the threshold, and moves the candidate location so that pair
  ''' coincides. Each axis is handled on its own, and an axis with no pair under the threshold keeps
  ''' the unsnapped coordinate. It also computes snap-line endpoints in design-surface client
  ''' coordinates.
  ''' </summary>
  Private Function ProximitySnap(ByVal CurrScreenLoc As Point, ByVal CurrSize As Size, ByVal Controls As List(Of SnapControl), _
                                 ByRef VSnapLine As Boolean, ByRef VSnapLineStart As Point, ByRef VSnapLineEnd As Point, _
                                 ByRef HSnapLine As Boolean, ByRef HSnapLineStart As Point, ByRef HSnapLineEnd As Point) As Point


    ' Detect and apply proximity snapping to found segments
    Dim AdjustedScreenLoc As New Point()
    Dim LLdx As Integer = 0
    Dim LRdx As Integer = 0
    Dim RLdx As Integer = 0
    Dim RRdx As Integer = 0

    Dim LClosestPoints As ClosestPointsX = ClosestPointsX.LeftLeft
    ' The minimum carries across all controls and only ever falls, so a later control applies a
    ' snap only when it beats every gap seen so far; ties go to the earlier control.
    Dim LClosestDelta As Integer = Integer.MaxValue
    Dim LClosestDeltaLast As Integer = LClosestDelta
    Dim LClosestCtl As SnapControl = Nothing

    Dim TTdy As Integer = 0
    Dim TBdy As Integer = 0
    Dim BTdy As Integer = 0
    Dim BBdy As Integer = 0

    Dim TClosestPoints As ClosestPointsY = ClosestPointsY.TopTop
    Dim TClosestDelta As Integer = Integer.MaxValue
    Dim TClosestDeltaLast As Integer = TClosestDelta
    Dim TClosestCtl As SnapControl = Nothing

    AdjustedScreenLoc.X = CurrScreenLoc.X
    AdjustedScreenLoc.Y = CurrScreenLoc.Y

    VSnapLine = False

    For Each ctlBounds As SnapControl In Controls
      ' Four gaps per control: left to left, left to right edge, right to left edge, and right to
      ' right. With threshold 4, a dragged left at 103 beside another left at 100 gives a gap of
      ' 3, so X becomes 100.
      LLdx = Math.Abs(CurrScreenLoc.X - ctlBounds.ScreenLoc.X)
      If LLdx < LClosestDelta Then
        LClosestPoints = ClosestPointsX.LeftLeft
        LClosestDelta = LLdx
      End If
      LRdx = Math.Abs(CurrScreenLoc.X - (ctlBounds.ScreenLoc.X + ctlBounds.Size.Width))
      If LRdx < LClosestDelta Then
        LClosestPoints = ClosestPointsX.LeftRight
        LClosestDelta = LRdx
      End If
      RLdx = Math.Abs(ctlBounds.ScreenLoc.X - (CurrScreenLoc.X + CurrSize.Width))
      If RLdx < LClosestDelta Then
        LClosestPoints = ClosestPointsX.RightLeft
        LClosestDelta = RLdx
      End If
      RRdx = Math.Abs((ctlBounds.ScreenLoc.X + ctlBounds.Size.Width) - (CurrScreenLoc.X + CurrSize.Width))
      If RRdx < LClosestDelta Then
        LClosestPoints = ClosestPointsX.RightRight
        LClosestDelta = RRdx
      End If

      ' The second test is true only when this control lowered the running minimum, so a control
      ' that did not improve it cannot replace an earlier snap.
      If LClosestDelta < _ProximitySnap Then
        If LClosestDelta < LClosestDeltaLast Then
          VSnapLine = True
          LClosestCtl = ctlBounds
          Select Case LClosestPoints
            Case ClosestPointsX.LeftLeft
              AdjustedScreenLoc.X = ctlBounds.ScreenLoc.X
            Case ClosestPointsX.LeftRight
              AdjustedScreenLoc.X = ctlBounds.ScreenLoc.X + ctlBounds.Size.Width
            Case ClosestPointsX.RightLeft
              AdjustedScreenLoc.X = ctlBounds.ScreenLoc.X - CurrSize.Width
            Case ClosestPointsX.RightRight
              AdjustedScreenLoc.X = ctlBounds.ScreenLoc.X + ctlBounds.Size.Width - CurrSize.Width
          End Select
          LClosestDeltaLast = LClosestDelta
        End If
      End If

      ' Vertical counterpart: top to top, top to bottom, bottom to top and bottom to bottom. A
      ' BottomTop snap puts the dragged control directly above the other, at Y equal to the
      ' other's top minus the dragged height.
      TTdy = Math.Abs(CurrScreenLoc.Y - ctlBounds.ScreenLoc.Y)
      If TTdy < TClosestDelta Then
        TClosestPoints = ClosestPointsY.TopTop
        TClosestDelta = TTdy
      End If
      TBdy = Math.Abs(CurrScreenLoc.Y - (ctlBounds.ScreenLoc.Y + ctlBounds.Size.Height))
      If TBdy < TClosestDelta Then
        TClosestPoints = ClosestPointsY.TopBottom
        TClosestDelta = TBdy
      End If
      BTdy = Math.Abs((CurrScreenLoc.Y + CurrSize.Height) - ctlBounds.ScreenLoc.Y)
      If BTdy < TClosestDelta Then
        TClosestPoints = ClosestPointsY.BottomTop
        TClosestDelta = BTdy
      End If
      BBdy = Math.Abs((CurrScreenLoc.Y + CurrSize.Height) - (ctlBounds.ScreenLoc.Y + ctlBounds.Size.Height))
      If BBdy < TClosestDelta Then
        TClosestPoints = ClosestPointsY.BottomBottom
        TClosestDelta = BBdy
      End If

      If TClosestDelta < _ProximitySnap Then
        If TClosestDelta < TClosestDeltaLast Then
          HSnapLine = True
          TClosestCtl = ctlBounds
          Select Case TClosestPoints
            Case ClosestPointsY.TopTop
              AdjustedScreenLoc.Y = ctlBounds.ScreenLoc.Y
            Case ClosestPointsY.TopBottom
              AdjustedScreenLoc.Y = ctlBounds.ScreenLoc.Y + ctlBounds.Size.Height
            Case ClosestPointsY.BottomTop
              AdjustedScreenLoc.Y = ctlBounds.ScreenLoc.Y - CurrSize.Height
            Case ClosestPointsY.BottomBottom
              AdjustedScreenLoc.Y = ctlBounds.ScreenLoc.Y + ctlBounds.Size.Height - CurrSize.Height
          End Select
          TClosestDeltaLast = TClosestDelta
        End If
      End If
    Next
    If VSnapLine Then
      Dim VSnapLineTopY As Integer = 0
      Dim VSnapLineBottomY As Integer = 0
      Dim VSnapLineX As Integer = 0
      ' The line runs from the higher control's top to the lower one's bottom, judged by the
      ' unsnapped Y, so it spans both controls.
      If CurrScreenLoc.Y < LClosestCtl.ScreenLoc.Y Then
        VSnapLineTopY = AdjustedScreenLoc.Y
        VSnapLineBottomY = LClosestCtl.ScreenLoc.Y + LClosestCtl.Size.Height
      Else
        VSnapLineTopY = LClosestCtl.ScreenLoc.Y
        VSnapLineBottomY = AdjustedScreenLoc.Y + CurrSize.Height
      End If
      ' The line sits on the shared edge; for LeftLeft it is drawn one pixel left of it, outside
      ' both controls.
      Select Case LClosestPoints
        Case ClosestPointsX.LeftLeft
          VSnapLineX = LClosestCtl.ScreenLoc.X - 1
        Case ClosestPointsX.LeftRight
          VSnapLineX = LClosestCtl.ScreenLoc.X + LClosestCtl.Size.Width
        Case ClosestPointsX.RightLeft
          VSnapLineX = LClosestCtl.ScreenLoc.X
        Case ClosestPointsX.RightRight
          VSnapLineX = AdjustedScreenLoc.X + CurrSize.Width
      End Select
      VSnapLineStart = _DesignSurface.PointToClient(New Point(VSnapLineX, VSnapLineTopY))
      VSnapLineEnd = _DesignSurface.PointToClient(New Point(VSnapLineX, VSnapLineBottomY))
    End If
    If HSnapLine Then
      Dim HSnapLineLeftX As Integer = 0
      Dim HSnapLineRightX As Integer = 0
      Dim HSnapLineY As Integer = 0

      ' The horizontal line spans from the leftmost control's left edge to the other's right edge,
      ' judged by the unsnapped X.
      If CurrScreenLoc.X < TClosestCtl.ScreenLoc.X Then
        HSnapLineLeftX = AdjustedScreenLoc.X
        HSnapLineRightX = TClosestCtl.ScreenLoc.X + TClosestCtl.Size.Width
      Else
        HSnapLineLeftX = TClosestCtl.ScreenLoc.X
        HSnapLineRightX = AdjustedScreenLoc.X + CurrSize.Width
      End If
      Select Case TClosestPoints
        Case ClosestPointsY.TopTop
          HSnapLineY = TClosestCtl.ScreenLoc.Y - 1
        Case ClosestPointsY.TopBottom
          HSnapLineY = TClosestCtl.ScreenLoc.Y + TClosestCtl.Size.Height
        Case ClosestPointsY.BottomTop
          HSnapLineY = TClosestCtl.ScreenLoc.Y
        Case ClosestPointsY.BottomBottom
          HSnapLineY = TClosestCtl.ScreenLoc.Y + TClosestCtl.Size.Height
      End Select
      HSnapLineStart = _DesignSurface.PointToClient(New Point(HSnapLineLeftX, HSnapLineY))
      HSnapLineEnd = _DesignSurface.PointToClient(New Point(HSnapLineRightX, HSnapLineY))
    End If
    Return AdjustedScreenLoc
  End Function
#End Region

#Region "Mouse / Events"

  Private Sub MouseEnter_MoveGlyph(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  Private Sub MouseLeave_MoveGlyph(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  ''' <summary>
  ''' A press is only possible while a control is bound, because the glyph is on the surface only
  ''' then. Dock and anchor are cleared first, since either would override the Location set during
  ''' the drag.
  ''' </summary>
  Private Sub MouseDown_MoveGlyph(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If e.Button = MouseButtons.Left AndAlso Not _IsMoving Then
      Dim CurrCtlLoc As Point = _BoundControl.Location
      _BoundControl.Hide()
      _BoundControl.SuspendLayout()
      _BoundControl.Dock = DockStyle.None
      _BoundControl.Anchor = AnchorStyles.None
      ' The type test is an exact match: a control directly on a plain Form stays put, while any
      ' other parent, including a class derived from Form, is left and the control is moved onto
      ' the design surface at the same screen position.
      If Not _BoundControl.Parent.GetType() Is GetType(Form) Then
        CurrCtlLoc = _DesignSurface.PointToClient(_BoundControl.Parent.PointToScreen(CurrCtlLoc))
        _BoundControl.Parent.Controls.Remove(_BoundControl)
        _DesignSurface.Controls.Add(_BoundControl)
        _BoundControl.Location = CurrCtlLoc
        _BoundControl.BringToFront()
      End If
      ' The cursor start is read from the screen position instead of from e, matching how
      ' MouseMove reads it.
      _MoveStartMouseLocationScr = Control.MousePosition
      _MoveStartCtlLocationScr = _DesignSurface.PointToScreen(CurrCtlLoc)
      _IsMoving = True
      _BoundControl.ResumeLayout()
      _BoundControl.Show()
      _CtlPanel.BringToFront()
      FindDesignerControls()
    End If
  End Sub

  ''' <summary>
  ''' The cursor is converted from glyph coordinates to screen. The control is on the design surface
  ''' after the press, so its location converts from there into the new parent. With no drop
  ''' container found it stays on the surface.
  ''' </summary>
  Private Sub MouseUp_MoveGlyph(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If Not _IsMoving Then Return
    Dim NewParent As Control = FindNewParent(_DesignSurface, _BoundControl, DirectCast(sender, Control).PointToScreen(e.Location))
    If NewParent IsNot Nothing Then
      Dim CurrCtlLoc As Point = NewParent.PointToClient(Me._DesignSurface.PointToScreen(_BoundControl.Location))
      NewParent.Controls.Add(_BoundControl)
      _BoundControl.Location = CurrCtlLoc
      _BoundControl.BringToFront()
      _CtlPanel.BringToFront()
    End If
    ' Restoring dock and anchor may make layout move or resize the control again.
    _BoundControl.Anchor = _BoundControlAnchorFlags
    _BoundControl.Dock = _BoundControlDockStyle
    _IsMoving = False
    _CtlPanel.BringToFront()
    _BoundControl.Invalidate()
  End Sub

  ''' <summary>
  ''' Screen positions are used because the glyph travels with the control, so e.Location would
  ''' shift under the cursor. From a mouse start of (500,300) and a control start of (420,290), a
  ''' cursor at (530,310) gives delta (30,10) and candidate (450,300) before snapping.
  ''' </summary>
  Private Sub MouseMove_MoveGlyph(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If _IsMoving Then
      Dim CurrMouseLocationScr As Point = Control.MousePosition
      Dim CurrMouseLocationDelta As New Point(CurrMouseLocationScr.X - _MoveStartMouseLocationScr.X, CurrMouseLocationScr.Y - _MoveStartMouseLocationScr.Y)
      If CurrMouseLocationDelta.X = 0 AndAlso CurrMouseLocationDelta.Y = 0 Then
        Return
      End If
      Dim CurrCtlLocationScr As Point = _MoveStartCtlLocationScr
      CurrCtlLocationScr.Offset(CurrMouseLocationDelta)
      Dim DrawVSnapLine As Boolean = False
      Dim VSnapLineStart As New Point()
      Dim VSnapLineEnd As New Point()
      Dim DrawHSnapLine As Boolean = False
      Dim HSnapLineStart As New Point()
      Dim HSnapLineEnd As New Point()
      Dim LocationAdjustedToDragSnap As Point = ProximitySnap(CurrCtlLocationScr, _BoundControl.Size, _DesignerControls, DrawVSnapLine, VSnapLineStart, VSnapLineEnd, DrawHSnapLine, HSnapLineStart, HSnapLineEnd)
      Dim AdjustedCtlLoc As Point = _DesignSurface.PointToClient(LocationAdjustedToDragSnap)
      ' A move is rejected if the control's top would go above the surface or the glyph would
      ' leave its left edge entirely. With offset 5 and size 15, X = -21 is refused and X = -20 is
      ' accepted.
      If AdjustedCtlLoc.X + _MoveGlyphXOffset + _MoveGlyphSize < 0 Or AdjustedCtlLoc.Y < 0 Then
        Return
      End If
      ' Setting Location also fires ControlLocationChanged, so the glyph is redrawn both through
      ' that handler and by the explicit call below.
      _BoundControl.Location = AdjustedCtlLoc
      RedrawGlyph(DrawVSnapLine, VSnapLineStart, VSnapLineEnd, DrawHSnapLine, HSnapLineStart, HSnapLineEnd)
    End If
  End Sub

  ''' <summary>
  ''' Keeps the glyph over the bound control whenever its size changes.
  ''' </summary>
  Private Sub ControlResized(ByVal sender As Object, ByVal e As System.EventArgs)
    RedrawGlyph()
  End Sub
  Private Sub ControlLocationChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    RedrawGlyph()
  End Sub
  ''' <summary>
  ''' Each paint of the glyph panel repositions it and redraws its grab handle.
  ''' </summary>
  Private Sub OnPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    RedrawGlyph()
  End Sub

#End Region

End Class
